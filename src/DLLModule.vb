''' <summary>
''' Session globals shared by the forms, the program's start, the help list and the source
''' documents.
''' </summary>
Public Module DLLModule
    Public sconsid As Integer = 0
    ' A patient handed over by a caller before a dialog opens; 0 means none.
    Public sFindMRNo As Long = 0
    ' 1 after a dialog saved or cancelled an appointment.
    Public issaveapp As Integer = 0
    Public sIsErrors As Integer = 0
    Public sErrMessage As String = ""
    Public sUserId As String = ""
    ' Dates in SQL literals, and the date that CDate reads back with the time joined to it.
    Public sDtQuery As String = "yyyy-MM-dd"
    Public sDtFmtSave As String = "yyyy-MM-dd"
    Public mdateto As Date = Today
    ' The appointment picked in the find dialog; sfindappid stays 0 when nothing was picked.
    Public sfindappid As Integer = 0
    Public sfinddrname As String = ""
    Public sfindappdate As Date = Today
    Public sLinkDoc As String = ""

    ''' <summary>
    ''' The start: reads the connection setting, takes the user from the operating system (this
    ''' module has no sign-in) and runs the appointments board.
    ''' </summary>
    Public Sub Main()
        Dim oSetting As System.Configuration.ConnectionStringSettings = System.Configuration.ConfigurationManager.ConnectionStrings("HMAPP")
        dsnCompType = oSetting.ProviderName
        dsnCompStr = oSetting.ConnectionString
        sUserId = Environment.UserName
        Application.EnableVisualStyles()
        Application.Run(New HMUpdtHMAPP)
    End Sub

    ''' <summary>
    ''' A pick list for a field. Help "mrno" lists the live patients, sCond added to its filter.
    ''' Returns the picked row's sRetField, or sValue when the list is closed without a pick.
    ''' </summary>
    Public Function HelpShow(ByVal sHelpName As String, ByVal sFormName As String, ByVal sValue As String, ByVal sRetField As String, ByVal sCond As String) As String
        HelpShow = sValue
        With New HMFindApp
            .mHelpName = sHelpName
            .mHelpCond = sCond
            .ShowDialog()
            If .mPicked IsNot Nothing Then HelpShow = .mPicked(sRetField).ToString
        End With
    End Function

    ''' <summary>
    ''' Opens document sDocNo of type sDocType. "HMRECC" is an appointment's receipt.
    ''' </summary>
    Public Sub ShowSourceDoc(ByVal nMode As Integer, ByVal sDocType As String, ByVal sDocNo As String)
        If sDocType <> "HMRECC" Then Exit Sub
        Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, "select * from hmapp where (iscancel is null or iscancel<=0) and appid=@p0", CInt(Val(sDocNo)))
        If dtResult.Rows.Count < 1 Then
            MsgBox("Appointment " & sDocNo & " not found, it may have been cancelled.", , "Receipt")
            Exit Sub
        End If
        With dtResult.Rows(0)
            MsgBox("Appointment Id : " & .Item("appid") & vbCrLf &
                   "Date / Time : " & Format(.Item("appdate"), "dd/MMM/yyyy") & " " & .Item("apptime") & vbCrLf &
                   "Doctor : " & .Item("drname") & vbCrLf &
                   "Patient : " & .Item("patientname") & vbCrLf &
                   "MR No. : " & .Item("mrno") & vbCrLf &
                   "Booked on : " & Format(.Item("bdate"), "dd/MMM/yyyy") & vbCrLf &
                   "User : " & .Item("userid"), , "Receipt")
        End With
    End Sub
End Module
