Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Public Class HMUpdtHMAPPupd
    ''' <summary>
    ''' Scratch Variant-style flag that the load handler resets to VariantType.Empty (0).
    ''' </summary>
    Dim ActiInit As VariantType
    ''' <summary>
    ''' Whether a stored appointment is loaded: VariantType.Null (1) means the row for appid was
    ''' found, VariantType.Empty (0) means none is. RefrForm reads it to choose between blank
    ''' defaults and loading from hmapp.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' Form mode, compared as a number: VariantType.Empty (0) is view mode and VariantType.Null (1)
    ''' is add/edit mode. ActiForm and ButtRefr unlock fields and enable Save/Revert only when it is
    ''' at least 1.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Error counter for the save and delete checks. It is reset to VariantType.Empty (0), and each
    ''' check runs only while it is still 0 or less.
    ''' </summary>
    Dim misErrors As VariantType
    ''' <summary>
    ''' Shared scratch buffer for SQL text, rebuilt before every database call.
    ''' </summary>
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    Dim mtranno As Integer
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mCurrDate As Date
    Dim mCorrCode As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    Dim dtTable1 As DataTable
    Dim dtTable2 As DataTable
    Dim mtranno2 As Integer = 0
    Dim mtranno1 As Integer = 0
    Dim dtTable As DataTable

    ''' <summary>
    ''' Makes Enter behave like Tab on editing controls by matching the focused control's type name
    ''' in upper case. Other keys, and controls not listed, go to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim command As Keys = CType(msg.WParam.ToInt32(), Keys)
        Dim mcontrolname As String
        Select Case command
            Case Keys.Enter

                ' Assumes a control has focus; the type name is upper-cased so "Checkbox" still
                ' matches the CheckBox class name "CHECKBOX".
                mcontrolname = Me.ActiveControl.GetType.Name.Trim.ToUpper
                If mcontrolname = "NumericUpDown".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "TextBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "RadioButton".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "DateTimePicker".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "ComboBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "Checkbox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "TabControl".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf mcontrolname = "Splitcontainer".ToUpper Then
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            ' Any key other than Enter keeps its normal handling.
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    ''' <summary>
    ''' Sets all permission flags on, puts the form in view mode and binds the two dropdowns before
    ''' filling any fields. The dropdowns must be bound first so that a loaded drname or reminder
    ''' text can select an existing item.
    ''' </summary>
    Private Sub HMUpdtHMAPPupd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AlowAdd = True
        AlowEdt = True
        AlowDel = True
        AlowPrnt = True
        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        mCurrDate = Now
        KeyPreview = True
        mCorrCode = ""

        BindConsultants()
        BindReminders()
        ' A nonzero sFindMRNo means the caller asked for a new appointment for a known patient.
        ' Otherwise the form shows the appointment whose id is already in appid.
        If sFindMRNo <> 0 Then
            appid.Text = "**NEW**"
            mrno.Text = sFindMRNo
            ' Cleared at once so that a later opening of the form does not reuse the same patient.
            sFindMRNo = 0

            ' Copies name, cell and phone from the patient master, leaving a field unchanged when
            ' its column is NULL.
            mQuery = "Select * from HMPatients where mrno=" & Val(mrno.Text) & " "
            Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
            If dtResult.Rows.Count >= 1 Then
                If IsDBNull(dtResult.Rows(0)("patientname")) Then
                Else
                    patientname.Text = dtResult.Rows(0)("patientname")
                End If
                If IsDBNull(dtResult.Rows(0)("cell")) Then
                Else
                    cell.Text = dtResult.Rows(0)("cell")
                End If
                If IsDBNull(dtResult.Rows(0)("phone")) Then
                Else
                    phone.Text = dtResult.Rows(0)("phone")
                End If
            End If


            ' Add mode (1) with no stored record (0) makes ActiForm unlock the fields for entry.
            AddMode = VariantType.Null
            CurRec = VariantType.Empty

            ActiForm()
            drname.Focus()
        Else
            ' Runs in view mode first: InitReco looks up appid, then RefrForm reloads the row with
            ' CurRec forced to Null. Finally AddMode is set to Null and ActiForm runs again, so
            ' the form opens ready for editing.
            InitReco()
            AddMode = VariantType.Empty
            CurRec = VariantType.Null
            RefrForm()
            ActiForm()
            AddMode = VariantType.Null
            ActiForm()
        End If
    End Sub
    ''' <summary>
    ''' Fills the doctor dropdown (text consname, value consid) from hmconsultants_getdata(0, "").
    ''' It selects the first row, then tries to preselect the consultant held in sconsid.
    ''' </summary>
    Private Sub BindConsultants()
        Dim dtResult As DataTable = hmconsultants_getdata(0, "")
        drname.DisplayMember = "consname"
        drname.ValueMember = "consid"
        drname.DataSource = dtResult.DefaultView
        If dtResult.Rows.Count < 1 Then
        Else
            drname.SelectedIndex = 0
        End If
        drname.SelectedValue = sconsid
    End Sub
    ''' <summary>
    ''' Offers every reminder value used by non-cancelled appointments, sorted.
    ''' </summary>
    Private Sub BindReminders()
        Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, "select distinct reminder from HMApp where (iscancel is null or iscancel<=0) order by reminder")
        ' Makes sure "PENDING" is always available; the single-column table takes the value as its
        ' only cell.
        If dtResult.Select("reminder='PENDING'").Length = 0 Then dtResult.Rows.Add("PENDING")
        reminder.DisplayMember = "reminder"
        reminder.ValueMember = "reminder"
        reminder.DataSource = dtResult.DefaultView

    End Sub
    ''' <summary>
    ''' Only acts in view mode. It sets CurRec to Null when a non-cancelled hmapp row exists for the
    ''' numeric appid, then always refreshes the fields and the control states.
    ''' </summary>
    Private Sub InitReco()
        If AddMode = VariantType.Empty Then
            CurRec = VariantType.Empty
            AddMode = VariantType.Empty
            ' Val("**NEW**") is 0, so a new, unsaved appointment skips the lookup and CurRec stays
            ' Empty.
            If Val(appid.Text) <> 0 Then
                mFindQuery = "appid=" & Val(appid.Text) & ""
                mQuery = "select * from hmapp where (iscancel is null or iscancel<=0) and appid=" & Val(appid.Text) & " "
                On Error Resume Next
                Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
                If dtResult.Rows.Count >= 1 Then
                    CurRec = VariantType.Null
                End If
            End If
            On Error GoTo 0
        End If

        RefrForm()
        ActiForm()
    End Sub
    ''' <summary>
    ''' VB's And binds tighter than Or, so the condition reads "AddMode Empty Or (AddMode Null And
    ''' CurRec Empty)". In edit mode with a record loaded, nothing is refreshed except the day name.
    ''' </summary>
    Private Sub RefrForm()
        If AddMode = VariantType.Empty Or AddMode = VariantType.Null And CurRec = VariantType.Empty Then
            iscancel.Visible = False
            fuori.Text = "INIT"
            remarks.Text = ""
            mrno.Text = 0
            patientname.Text = ""
            cell.Text = ""
            phone.Text = ""
            userid.Text = sUserId
            ' With no stored record (0) and add mode, the form gets new-entry defaults. With a
            ' record (CurRec 1), the else branch clears the fields above and then reloads them
            ' from hmapp.
            If CurRec <= 0 Then
                If AddMode = VariantType.Null Then
                    Dim mdate As Date = Now()
                    appid.Text = "**NEW**"
                    bdate.Value = mdate
                    ' The booking date bdate and the appointment date both start at the current
                    ' moment.
                    If appdate.Value < bdate.Value Then
                        appdate.Value = mdate
                    End If
                    appdate.Value = Now()
                    dayname.Text = Format(appdate.Value, "dddd")
                    userid.Text = sUserId

                End If
            Else
                ' The SELECT ignores cancelled rows, so a cancelled appid leaves the just-cleared
                ' fields blank.
                If Val(appid.Text) <> 0 Then
                    mQuery = "appid=" & Val(appid.Text) & ""
                    mQuery = "select * from hmapp where (iscancel is null or iscancel<=0) and appid=" & Val(appid.Text) & " "
                    On Error Resume Next
                    Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
                    If dtResult.Rows.Count >= 1 Then
                        If IsDBNull(dtResult.Rows(0)("drname")) Then
                        Else
                            ' Setting Text on the bound dropdown selects the consultant whose
                            ' consname matches the stored drname.
                            drname.Text = dtResult.Rows(0)("drname")
                        End If
                        If IsDBNull(dtResult.Rows(0)("mrno")) Then
                            mrno.Text = 0
                        Else
                            ' A NULL mrno shows as 0, which mrno_LostFocus treats as no patient.
                            mrno.Text = Trim(dtResult.Rows(0)("mrno"))
                        End If
                        On Error Resume Next
                        If IsDBNull(dtResult.Rows(0)("fuori")) Then
                        Else
                            fuori.Text = dtResult.Rows(0)("fuori")

                        End If
                        On Error GoTo 0
                        If IsDBNull(dtResult.Rows(0)("remarks")) Then
                            remarks.Text = ""
                        Else
                            remarks.Text = dtResult.Rows(0)("remarks")
                        End If
                        On Error Resume Next
                        If IsDBNull(dtResult.Rows(0)("reminder")) Then
                        Else
                            reminder.Text = dtResult.Rows(0)("reminder")
                        End If
                        On Error GoTo 0

                        If IsDBNull(dtResult.Rows(0)("patientname")) Then
                            patientname.Text = ""
                        Else
                            patientname.Text = dtResult.Rows(0)("patientname")
                        End If
                        If IsDBNull(dtResult.Rows(0)("cell")) Then
                            cell.Text = ""
                        Else
                            cell.Text = dtResult.Rows(0)("cell")
                        End If
                        If IsDBNull(dtResult.Rows(0)("phone")) Then
                            phone.Text = ""
                        Else
                            phone.Text = dtResult.Rows(0)("phone")
                        End If
                        If IsDBNull(dtResult.Rows(0)("userid")) Then
                            userid.Text = ""
                        Else
                            userid.Text = dtResult.Rows(0)("userid")
                        End If

                        If IsDBNull(dtResult.Rows(0)("bdate")) Then
                        Else
                            bdate.Value = dtResult.Rows(0)("bdate")
                        End If
                        If IsDBNull(dtResult.Rows(0)("appdate")) Then
                        Else
                            appdate.Value = dtResult.Rows(0)("appdate")
                        End If
                        Dim stime As String = ""
                        ' The stored apptime text, such as "02:30 PM", is joined to the
                        ' appointment date in sDtFmtSave format so that the picker gets a full
                        ' date-time value.
                        stime = Format(appdate.Value, sDtFmtSave) & " " & dtResult.Rows(0)("apptime")
                        apptime.Value = stime
                    End If
                End If
                On Error GoTo 0
            End If
        End If
        ' Runs on every path, so the weekday label always follows appdate, e.g. "Monday".
        dayname.Text = Format(appdate.Value, "dddd")
    End Sub
    ''' <summary>
    ''' Locks or unlocks the entry fields from AddMode: read-only or disabled at 0, editable at 1.
    ''' userid stays read-only because save fills it from sUserId. In edit mode it also focuses
    ''' mrno.
    ''' </summary>
    Private Sub ActiForm()
        mrno.ReadOnly = AddMode < 1
        h_mrno.Enabled = AddMode >= 1
        drname.Enabled = AddMode >= 1
        reminder.Enabled = AddMode >= 1
        phone.ReadOnly = AddMode < 1
        cell.ReadOnly = AddMode < 1
        patientname.ReadOnly = AddMode < 1
        remarks.ReadOnly = AddMode < 1
        userid.ReadOnly = True
        fuori.Enabled = AddMode >= 1
        apptime.Enabled = True
        ButtRefr()
        If AddMode = VariantType.Empty Then Exit Sub
        If mrno.Enabled = True Then mrno.Focus()
    End Sub
    ''' <summary>
    ''' Save and Revert are enabled only in add/edit mode; Exit stays enabled.
    ''' </summary>
    Private Sub ButtRefr()
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        If AddMode = VariantType.Empty Then
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Starts a new appointment from view mode. InitReco then shows the **NEW** defaults because
    ''' CurRec is Empty.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode = VariantType.Empty Then
            AddMode = VariantType.Null
            CurRec = VariantType.Empty
            InitReco()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Switches to edit mode only when appid holds a positive id; otherwise it warns and stays in
    ''' view mode.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode = VariantType.Empty Then
            sIsErrors = 0
            If sIsErrors <= 0 And Val(appid.Text) <= 0 Then
                MsgBox("Invalid  Appointment Id!", , "WARNING")
                sIsErrors = sIsErrors + 1
            End If
            If sIsErrors > 0 Then Exit Sub
            AddMode = VariantType.Null
        End If
        ActiForm()
    End Sub
    ''' <summary>
    ''' Cancellation is a soft delete: iscancel is set to 1 and the row is kept, so later SELECTs
    ''' that filter on iscancel hide it.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode = VariantType.Empty Then
            Dim mAnswer As VariantType
            sIsErrors = 0
            misErrors = VariantType.Empty
            If sIsErrors <= 0 And Val(appid.Text) <= 0 Then
                mAnswer = MsgBox("Invalid  Appointment Id!", , "WARNING")
                sIsErrors = sIsErrors + 1
            End If
            If sIsErrors > 0 Then Exit Sub
            If misErrors > 0 Then Exit Sub
            ' Nothing changes unless the user answers Yes.
            mAnswer = MsgBox("Are You Sure, Cancel this Appointment ?", MsgBoxStyle.YesNo, "Question")
            If mAnswer = MsgBoxResult.Yes Then
                misErrors = VariantType.Empty
                sErrMessage = ""

                mQuery = "update hmapp set iscancel=1 where appid=" & Val(appid.Text) & ""
                sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
                If Len(Trim(sErrMessage)) > 0 Then
                    MsgBox(sErrMessage)
                    Exit Sub
                End If

                If Len(Trim(sErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = sErrMessage
                    MsgBox("Cancellation Failed " & Trim(sErrMessage))
                Else
                    MsgBox("Appointment Cancelled Seccessfully!")
                    appid.Text = ""
                    AddMode = VariantType.Empty
                    CurRec = VariantType.Empty
                    InitReco()
                End If
            Else
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Validates, gets an appid for a new appointment, writes all fields, then stores the time as
    ''' minutes since midnight. On success it sets issaveapp to 1 and closes the form.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        If Len(Trim(userid.Text)) <= 0 Then userid.Text = sUserId
        misErrors = VariantType.Empty
        ' Each check runs only while no earlier check failed, so the user sees at most one warning
        ' per attempt.
        If misErrors <= 0 And IsDBNull(bdate.Value) Then
            MsgBox("Date not properly entered!", , "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(drname.Text)) <= 0 Then
            MsgBox("Enter proper Clinic Code, save will not process further", , "WARNING")
            misErrors = misErrors + 1
        End If
        ' Val reads only the leading number of the picker text, e.g. 10 from "10:30 AM", which
        ' must be positive.
        If misErrors <= 0 And Val(apptime.Text) <= 0 Then
            MsgBox("Please select proper Appointment Time", , "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(reminder.Text)) <= 0 Then
            MsgBox("Invalid Reminder Status, Please select it properly", , "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors > 0 Then Exit Sub
        txtMessage.Text = ""
        misErrors = VariantType.Empty
        sErrMessage = ""

        If Len(Trim(fuori.Text)) <= 0 Then fuori.Text = "INIT"

        ' Apostrophes are removed from the patient name, while the other text fields have them
        ' doubled in the UPDATE below.
        patientname.Text = Trim(Replace(patientname.Text, "'", ""))

        ' A new id is the largest appid plus one. For example, if max(appid) is 57, then 58 is
        ' inserted as a bare row and filled by the UPDATE below.
        If Val(appid.Text) <= 0 Or Trim(appid.Text) = "**NEW**" Then '<New Recordadding
            mQuery = "select max(isnull(appid,0)) as appid from hmapp  "
            appid.Text = Val(GetItem(dsnCompType, dsnCompStr, mQuery))
            appid.Text = Val(appid.Text) + 1
            mQuery = "Insert Into hmapp(appid) "
            mQuery = mQuery & "Values(" & Val(appid.Text) & ""
            mQuery = mQuery & ") "
            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                ' The number was not taken, so the next save asks for a new one.
                appid.Text = "**NEW**"
                MsgBox(sErrMessage)
                Exit Sub
            End If
        End If

        ' Reached for both new and existing appointments. A positive id marks a stored record
        ' (CurRec Null) for the refresh after saving.
        If Val(appid.Text) <= 0 Then
            MsgBox("Saving Error!, please resave!")
            Exit Sub
        Else
            CurRec = VariantType.Null
        End If

        Dim mapptime As String = ""

        ' The time is formatted as fixed-width "hh:mm tt", so hour, minute and AM/PM can be cut by
        ' position below.
        mapptime = Format(apptime.Value, "hh:mm tt")

        ' In "02:30 PM", characters 7-8 give "PM", 1-2 give hour 2 and 4-5 give minute 30.
        Dim napptimeampm As String = UCase(Mid(mapptime, 7, 2))
        Dim napptimehr As Integer = Val(Mid(mapptime, 1, 2))
        Dim napptimemn As Integer = Val(Mid(mapptime, 4, 2))

        ' Converts to a 24-hour clock: 2 PM becomes 14, 12 PM stays 12, and 12 AM becomes 0 on the
        ' next line.
        If UCase(napptimeampm) = "PM" And napptimehr < 12 Then
            napptimehr = napptimehr + 12
        End If
        If UCase(napptimeampm) = "AM" And napptimehr = 12 Then napptimehr = 0

        If Len(Trim(sErrMessage)) <= 0 Then
            mQuery = "Update hmapp Set "

            ' Dates go in through sDtQuery format. The consultant is saved both as id
            ' (SelectedValue) and as display name.
            mQuery = mQuery & "bdate='" & Format(bdate.Value, sDtQuery) & "',"
            mQuery = mQuery & "patientname='" & Trim(Replace(patientname.Text, "'", "")) & "',"
            mQuery = mQuery & "mrno=" & Val(mrno.Text) & ","
            mQuery = mQuery & "consid=" & Val(drname.SelectedValue) & ","
            mQuery = mQuery & "drname='" & Replace(drname.Text, "'", "''") & "',"
            mQuery = mQuery & "phone='" & Replace(phone.Text, "'", "''") & "',"
            mQuery = mQuery & "cell='" & Replace(cell.Text, "'", "''") & "',"
            mQuery = mQuery & "fuori='" & Trim(Replace(fuori.Text, "'", "")) & "',"
            mQuery = mQuery & "remarks='" & Replace(remarks.Text, "'", "''") & "',"

            mQuery = mQuery & "reminder='" & Replace(Trim(UCase(reminder.Text)), "'", "''") & "',"

            mQuery = mQuery & "userid='" & Replace(Trim(userid.Text), "'", "''") & "',"
            mQuery = mQuery & "appdate='" & Format(appdate.Value, sDtQuery) & "',"
            mQuery = mQuery & "apptime='" & mapptime & "',"

            mQuery = mQuery & "napptimehr=" & napptimehr & ","
            mQuery = mQuery & "napptimemn=" & napptimemn & ","
            ' Sets iscancel to 0 on save, so a row that had been cancelled becomes active again.
            mQuery = mQuery & "napptimeampm='" & napptimeampm & "',iscancel=0 where appid=" & Val(appid.Text) & " "

            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage)
                Exit Sub
            End If
        End If

        ' apptimen is minutes since midnight for AM times: (hour mod 12)*60 + minute. For example,
        ' "12:15 AM" gives 15.
        mQuery = "update hmapp set apptimen = ((cast(left(apptime,2) as int)%12)*60)+(cast(substring(apptime,4,2) as int)) where substring(apptime,7,2)='AM' and appid=" & Val(appid.Text) & " "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

        ' For PM times 720 is added. For example, "02:30 PM" gives 720+120+30 = 870 and "12:05 PM"
        ' gives 725. The error check below reads the result of this second statement.
        mQuery = "update hmapp set apptimen = 720+((cast(left(apptime,2) as int)%12)*60)+(cast(substring(apptime,4,2) as int)) where substring(apptime,7,2)='PM' and appid=" & Val(appid.Text) & " "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            misErrors = misErrors + 1
            txtMessage.Text = sErrMessage
            MsgBox("Saving Failed " & Trim(sErrMessage))
        Else
            ' issaveapp = 1 tells the caller that appointments changed. The form is closed before
            ' its state is reset to view mode with the saved record.
            issaveapp = 1
            Me.Close()
            mCurrDate = Now
            AddMode = VariantType.Empty
            CurRec = VariantType.Null
            RefrForm()
            ActiForm()
        End If
    End Sub
    ''' <summary>
    ''' Reverts by going back to view mode and reloading appid from the database, which drops
    ''' unsaved edits.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty
        InitReco()
    End Sub
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the lookup for the mrno field and puts the chosen value in mrno, seeded with the
    ''' current text.
    ''' </summary>
    Private Sub h_mrno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_mrno.Click
        mrno.Text = HelpShow("mrno", Me.Name, mrno.Text, "mrno", "")
        mrno.Focus()
    End Sub
    ''' <summary>
    ''' F2 opens the same patient lookup as the help button.
    ''' </summary>
    Private Sub mrno_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mrno.KeyDown
        If e.KeyCode = Keys.F2 Then
            mrno.Text = HelpShow("mrno", Me.Name, mrno.Text, "mrno", "")
            mrno.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Fills name, cell and phone from the patient master when an MR number is entered. A
    ''' nonpositive number is ignored, and a NULL column leaves that field unchanged.
    ''' </summary>
    Private Sub mrno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mrno.LostFocus

        If Val(mrno.Text) <= 0 Then Exit Sub

        mFindQuery = ""
        If Val(mrno.Text) <> 0 Then
            If Len(Trim(mFindQuery)) <> 0 Then mFindQuery = mFindQuery & "&"
            mFindQuery = mFindQuery & "mrno=" & Trim(mrno.Text) & ""
        End If
        ' Cancelled patients are left out, so their number counts as not found.
        mQuery = "select * from hmpatients where (iscancel is null or iscancel<=0) and MRNO=" & Val(mrno.Text) & " "
        On Error Resume Next
        Dim dtResult As DataTable = getdata(dsnCompType, dsnCompStr, mQuery)
        If dtResult.Rows.Count >= 1 Then

            If IsDBNull(dtResult.Rows(0)("patientname")) Then
            Else
                patientname.Text = dtResult.Rows(0)("patientname")
            End If
            If IsDBNull(dtResult.Rows(0)("cell")) Then
            Else
                cell.Text = dtResult.Rows(0)("cell")
            End If
            If IsDBNull(dtResult.Rows(0)("phone")) Then
            Else
                phone.Text = dtResult.Rows(0)("phone")
            End If

        Else
            ' An unknown number blocks the user only in add/edit mode, by warning and returning
            ' focus to mrno; in view mode it is ignored.
            If AddMode >= 1 Then
                MsgBox("Invalid Code, Please re-enter correct one!")
                mrno.Focus()
                Exit Sub
            Else
            End If
        End If
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Handler bound to the Delete button. After a valid appid and a Yes answer it soft-cancels the
    ''' appointment (iscancel = 1), sets issaveapp to 1 and closes the form.
    ''' </summary>
    Private Sub cmdDel_Click_1(sender As Object, e As EventArgs) Handles cmdDel.Click
        sIsErrors = 0
        misErrors = VariantType.Empty
        Dim mAnswer As VariantType
        If sIsErrors <= 0 And Val(appid.Text) <= 0 Then
            mAnswer = MsgBox("Invalid  Appointment Id!", , "WARNING")
            sIsErrors = sIsErrors + 1
        End If
        If sIsErrors > 0 Then Exit Sub
        If misErrors > 0 Then Exit Sub
        ' Answering No also closes the form, with no change to the database.
        mAnswer = MsgBox("Are You Sure, Delete this Appointment ?", MsgBoxStyle.YesNo, "Question")
        If mAnswer = MsgBoxResult.Yes Then
            misErrors = VariantType.Empty
            sErrMessage = ""

            mQuery = "update hmapp set iscancel=1 where appid=" & Val(appid.Text) & " "

            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage)
                Exit Sub
            Else
                ' Set only after the UPDATE succeeds, so the caller is told about a change only
                ' when the row was actually cancelled.
                issaveapp = 1
            End If

            MsgBox("Appointment Cancelled Seccessfully!")
            ' The form closes first; the state reset after it runs on the closed form.
            Me.Close()
            appid.Text = 0
            AddMode = VariantType.Empty
            CurRec = VariantType.Empty
            InitReco()

        Else
            Me.Close()
        End If
    End Sub

End Class
