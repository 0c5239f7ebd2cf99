Imports System.Configuration
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' database, the program's globals set as Sub Main sets them, and a driver that runs
''' a form in its own message loop, as the program runs it, taking one step a timer tick and
''' answering every message box, so that no test waits on a message box or dialog.
''' </summary>
Public Module Harness
    Private mCreated As Boolean
    ''' <summary>The text of every message box that the driver answered.</summary>
    Public Messages As New List(Of String)
    ''' <summary>How many forms the driver had to close after the last step.</summary>
    Public LeftOpen As Integer
    ''' <summary>How the driver answers the message boxes.</summary>
    Public Answer As DialogResult = DialogResult.Yes

    ''' <summary>
    ''' Points the program at a test database made from db/schema.sql once a run, empties it and
    ''' loads two doctors and three patients (the last one cancelled, the second with no phone).
    ''' </summary>
    Public Sub ResetDb()
        Dim oSetting As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("HMAPP")
        Dim oBuilder As New Common.DbConnectionStringBuilder With {.ConnectionString = oSetting.ConnectionString}
        dsnCompType = oSetting.ProviderName
        If Not mCreated Then
            oBuilder("Database") = "postgres"
            dsnCompStr = oBuilder.ConnectionString
            Sql("drop database if exists hmapp_test")
            Sql("create database hmapp_test")
        End If
        oBuilder("Database") = "hmapp_test"
        dsnCompStr = oBuilder.ConnectionString
        If Not mCreated Then
            Sql(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "db", "schema.sql")))
            mCreated = True
        End If
        Sql("truncate hmapp, hmpatients, hmconsultants;" &
            "insert into hmconsultants values (1, 'DR. BETA'), (2, 'DR. ALPHA');" &
            "insert into hmpatients values (1001, 'ALI RAZA', '0300111', '042111', 0), (1002, 'SARA NOOR', '0300222', null, 0), (1003, 'OLD GONE', '0300333', '042333', 1)")
        sUserId = "tester"
        sFindMRNo = 0
        sconsid = 0
        Messages.Clear()
        Answer = DialogResult.Yes
    End Sub

    Public Sub Sql(ByVal sQuery As String)
        Dim sError As String = Exec_SQL(dsnCompType, dsnCompStr, sQuery)
        If sError <> "" Then Throw New Exception(sError)
    End Sub

    ''' <summary>Books an appointment straight into hmapp, as the dialogs store it.</summary>
    Public Sub Book(ByVal nAppId As Integer, ByVal nConsId As Integer, ByVal dAppDate As Date, ByVal sTime As String, ByVal nMrNo As Integer, ByVal sPatient As String, Optional ByVal nCancel As Integer = 0)
        Dim nHr As Integer = Val(Left(sTime, 2)) Mod 12 + IIf(Right(sTime, 2) = "PM", 12, 0)
        Sql("insert into hmapp (appid,bdate,patientname,mrno,consid,drname,cell,phone,fuori,remarks,reminder,userid,appdate,apptime,napptimehr,napptimemn,napptimeampm,apptimen,iscancel) values (" &
            nAppId & ",'" & Format(Today, "yyyy-MM-dd") & "','" & sPatient & "'," & nMrNo & "," & nConsId & ",(select consname from hmconsultants where consid=" & nConsId & "),'0300','042','INIT','','PENDING','tester','" &
            Format(dAppDate, "yyyy-MM-dd") & "','" & sTime & "'," & nHr & "," & Val(Mid(sTime, 4, 2)) & ",'" & Right(sTime, 2) & "'," & (nHr * 60 + Val(Mid(sTime, 4, 2))) & "," & nCancel & ")")
    End Sub

    Public Function Rows(ByVal sQuery As String) As DataTable
        Return getdata(dsnCompType, dsnCompStr, sQuery)
    End Function

    ''' <summary>A column of a grid's rows, as text.</summary>
    Public Function Listed(ByVal oGrid As DataGridView, ByVal sColumn As String) As String()
        Return oGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(sColumn).Value)).ToArray()
    End Function

    ''' <summary>The last open form of a type: a dialog that a step opened.</summary>
    Public Function Open(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>Calls a form's or a control's own (non-public) member, as its event would.</summary>
    Public Function CallMember(ByVal oTarget As Object, ByVal sName As String, ParamArray aArgs() As Object) As Object
        Return oTarget.GetType().GetMethod(sName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oTarget, aArgs)
    End Function

    ''' <summary>
    ''' Shows oForm modally and runs the steps from its message loop, one a tick; a step may open
    ''' a dialog, and the next step then works on it. Message boxes are answered with Answer and
    ''' their text kept in Messages. Afterwards every form still open is closed, and the first
    ''' error is thrown.
    ''' </summary>
    Public Sub Drive(ByVal oForm As Form, ByVal ParamArray aSteps() As Action)
        Dim oSteps As New Queue(Of Action)(aSteps)
        Dim oError As Exception = Nothing
        Dim bPosted As Boolean = False
        Dim bClosing As Boolean = False
        Dim dLimit As Date = Now.AddSeconds(60)
        LeftOpen = 0
        Dim oTimer As New Timer With {.Interval = 150}
        Dim oFail As Threading.ThreadExceptionEventHandler = Sub(s, e) If oError Is Nothing Then oError = e.Exception
        AddHandler Application.ThreadException, oFail
        AddHandler oTimer.Tick,
            Sub()
                Dim oBox As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                If oBox IsNot Nothing Then
                    Messages.Add(oBox.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(oBox))
                    oBox.DialogResult = Answer
                ElseIf bClosing Then
                ElseIf oError IsNot Nothing OrElse oSteps.Count = 0 OrElse Now > dLimit Then
                    If oError Is Nothing AndAlso oSteps.Count > 0 Then oError = New TimeoutException("steps left: " & oSteps.Count)
                    bClosing = True
                    LeftOpen = Application.OpenForms.Count
                    For Each oOpen As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                        oOpen.Close()
                    Next
                ElseIf Not bPosted Then
                    bPosted = True
                    Dim oStep As Action = oSteps.Dequeue()
                    oForm.BeginInvoke(Sub()
                                          bPosted = False
                                          Try
                                              oStep()
                                          Catch ex As Exception
                                              If oError Is Nothing Then oError = If(ex.InnerException, ex)
                                          End Try
                                      End Sub)
                End If
            End Sub
        AddHandler oForm.Shown, Sub() oTimer.Start()
        Try
            oForm.ShowDialog()
        Finally
            oTimer.Dispose()
            RemoveHandler Application.ThreadException, oFail
        End Try
        If oError Is Nothing AndAlso oSteps.Count > 0 Then oError = New Exception("the form closed with steps left: " & oSteps.Count)
        If oError IsNot Nothing Then Throw New Exception(oError.Message, oError)
    End Sub
End Module
