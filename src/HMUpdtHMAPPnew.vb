''' <summary>
''' Creates, edits and cancels one appointment row in hmapp, and fills in patient name, cell and
''' phone from hmpatients by MR number. Load binds the consultant and reminder lists, then either
''' opens a blank form or starts a new appointment for the patient whose MR number was left in
''' DLLModule.sFindMRNo. The AddMode and CurRec fields are shared by every routine: AddMode vbEmpty
''' (0) means browsing and vbNull (1) means adding or editing, while CurRec vbNull means a saved row
''' backs the form. RefrForm fills fields from those two flags, ActiForm locks or unlocks fields,
''' and ButtRefr sets the buttons. Save writes the row, sets DLLModule.issaveapp to 1 and closes the
''' form.
''' </summary>
Public Class HMUpdtHMAPPnew
    Inherits System.Windows.Forms.Form

    Dim ActiInit As VariantType
    ''' <summary>
    ''' vbNull once an appointment row has been found or saved for appid, vbEmpty otherwise;
    ''' RefrForm reloads from hmapp only when this is vbNull and AddMode is vbEmpty.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' vbEmpty (0) is browse mode with fields locked, vbNull (1) is add or edit mode; ActiForm
    ''' tests it with "&lt; 1", so any value of 1 or more unlocks the fields.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Counts failed checks in the save and cancel paths; each check runs only while it is still
    ''' zero, so at most one warning shows per attempt.
    ''' </summary>
    Dim misErrors As VariantType

    Dim mQuery As String
    Dim MaxCode, CurrCode As VariantType
    Dim mtranno As Integer

    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String

    Dim sErrMessage As String
    Dim mCurrDate As Date
    Dim mCorrCode As String

    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean


    Dim dtTable1, dtTable2 As DataTable
    Dim mtranno2 As Integer = 0
    Dim mtranno1 As Integer = 0
    Dim dtTable As DataTable

    ''' <summary>
    ''' Enter on the listed input controls is turned into a Tab keystroke, so Enter walks through
    ''' the form field by field, and returning True stops the form handling the same Enter a second
    ''' time.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim ch As Keys
        ' The key code is read from WParam, which holds only the key itself, so Shift+Enter or
        ' Ctrl+Enter also take the Enter branch.
        ch = msg.WParam.ToInt32


        Select Case ch

            Case System.Windows.Forms.Keys.Enter

                ' Both sides are upper-cased, so the spelling case of the literals below does not
                ' matter, e.g. "Checkbox" still matches CheckBox.
                Dim ctlType As String = Me.ActiveControl.GetType.Name.Trim.ToUpper

                If ctlType = "NumericUpDown".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "TextBox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "RadioButton".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "DateTimePicker".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "ComboBox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "Checkbox".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "TabControl".ToUpper Then
                    System.Windows.Forms.SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                ElseIf ctlType = "Splitcontainer".ToUpper Then
                Else
                    ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
                End If

            Case Else

                ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)

        End Select

    End Function
    Private Sub HMUpdtHMAPPnew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All four permission flags start true and are not changed here.
        AlowAdd = True
        AlowEdt = True
        AlowDel = True
        AlowPrnt = True

        ActiInit = vbEmpty
        CurRec = vbEmpty
        AddMode = vbEmpty
        mCurrDate = Now()
        Me.KeyPreview = True
        mCorrCode = ""

        ' The lists are bound before any field is set, so RefrForm's reminder.Text = "PENDING" can
        ' find that item.
        BindConsultants()
        BindReminders()

        ' A non-zero sFindMRNo means the caller has handed over a patient, and the form opens
        ' ready to book for that patient.
        If DLLModule.sFindMRNo = 0 Then
            Call InitReco()
            ' Val("0") is 0, which the save path treats as a new appointment needing a fresh
            ' appid.
            appid.Text = "0"
            Me.AddMode = vbNull
            CurRec = vbEmpty
            ActiForm()
        Else
            appid.Text = "**NEW**"
            mrno.Text = DLLModule.sFindMRNo
            ' The hand-over value is cleared at once, so the next opening of the form starts blank
            ' unless the caller sets it again.
            DLLModule.sFindMRNo = 0

            mFindQuery = ""
            If Val(mrno.Text) <> 0 Then
                If Len(Trim(mFindQuery)) <> 0 Then mFindQuery = mFindQuery + "&"
                mFindQuery = mFindQuery + "mrno=" + Trim(mrno.Text) + ""
            End If


            ' Only active patients are looked up: iscancel null, zero or negative.
            mQuery = "select * from hmpatients where (iscancel is null or iscancel<=0) and MRNO=" + CStr(Val(mrno.Text)) + " "
            ' From here to the end of Load, a failed query or a failed column read does not stop
            ' the load, and the affected fields stay as they were.
            On Error Resume Next
            Dim dttest As DataTable = DBFunctions.getdata(dsnCompType, dsnCompStr, mQuery)
            If dttest.Rows.Count < 1 Then
            Else

                If IsDBNull(dttest.Rows(0).Item("patientname")) Then
                Else
                    patientname.Text = dttest.Rows(0).Item("patientname")
                End If

                If IsDBNull(dttest.Rows(0).Item("cell")) Then
                Else
                    cell.Text = dttest.Rows(0).Item("cell")
                End If

                If IsDBNull(dttest.Rows(0).Item("phone")) Then
                Else
                    phone.Text = dttest.Rows(0).Item("phone")
                End If

            End If
            ' AddMode is set to vbNull, so ActiForm unlocks the fields; the patient is already
            ' known, so focus then moves past mrno to the consultant list.
            AddMode = vbNull
            CurRec = vbEmpty
            ActiForm()
            drname.Focus()
        End If

    End Sub

    Private Sub BindConsultants()
        ' Consultants come from HMWebAPIs.hmconsultants_getdata; consname is shown, and consid is
        ' what the save writes as consid.
        Dim dtTable As DataTable = HMWebAPIs.hmconsultants_getdata(0, "")
        drname.DisplayMember = "consname"
        drname.ValueMember = "consid"
        drname.DataSource = dtTable.DefaultView

        ' Selecting the first row means a consultant is always chosen when the list has rows,
        ' before the preferred one is tried.
        If dtTable.Rows.Count >= 1 Then
            drname.SelectedIndex = 0
        End If

        ' DLLModule.sconsid then picks the caller's preferred consultant by consid.
        drname.SelectedValue = DLLModule.sconsid

    End Sub

    Private Sub BindReminders()
        ' The reminder statuses already saved on a non-cancelled appointment are offered, and the
        ' default "PENDING" with them, so that the drop-down list can hold it on an empty table.
        Dim dtTable As DataTable = DBFunctions.getdata(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, "select distinct reminder from HMApp where (iscancel is null or iscancel<=0) order by reminder")
        If dtTable.Select("reminder='PENDING'").Length = 0 Then dtTable.Rows.Add("PENDING")
        reminder.DisplayMember = "reminder"
        reminder.ValueMember = "reminder"
        reminder.DataSource = dtTable.DefaultView
    End Sub

    ''' <summary>
    ''' Reloads the form for the appid in the box; only in browse mode does it check hmapp for a
    ''' live row and set CurRec to vbNull when one exists, so RefrForm loads it.
    ''' </summary>
    Private Sub InitReco()
        If AddMode = vbEmpty Then
            CurRec = vbEmpty
            AddMode = vbEmpty
            ' "**NEW**", "0" and an empty box all give Val 0, so no lookup runs and CurRec stays
            ' vbEmpty, which makes RefrForm clear the form.
            If Val(appid.Text) <> 0 Then
                mFindQuery = "appid=" + CStr(Val(appid.Text)) + ""
                mQuery = "select * from hmapp where (iscancel is null or iscancel<=0) and appid=" + CStr(Val(appid.Text)) + " "
                On Error Resume Next
                Dim dttest As DataTable = DBFunctions.getdata(dsnCompType, dsnCompStr, mQuery)
                If dttest.Rows.Count < 1 Then
                Else
                    CurRec = vbNull
                End If
            End If
            On Error GoTo 0
        End If
        Call RefrForm()
        Call ActiForm()
    End Sub

    ''' <summary>
    ''' Puts field values on the form from AddMode and CurRec; when an existing row is being edited
    ''' (AddMode and CurRec both vbNull), nothing is touched, so edits in progress are kept.
    ''' </summary>
    Private Sub RefrForm()
        ' Fields are first cleared to defaults both in browse mode and for an unsaved new
        ' appointment.
        If (AddMode = vbEmpty) Or (AddMode = vbNull And CurRec = vbEmpty) Then
            iscancel.Visible = False
            sErrMessage = ""
            fuori.Text = "INIT"
            remarks.Text = ""
            reminder.Text = "PENDING"
            mrno.Text = "0"

            patientname.Text = ""
            cell.Text = ""
            phone.Text = ""

            userid.Text = sUserId

            ' With no saved row in add mode, new-appointment defaults are set: appid "**NEW**",
            ' booking date and appointment date of now.
            If CurRec <= 0 Then

                If AddMode = vbNull Then
                    Dim ldate As Date = Now()

                    appid.Text = "**NEW**"

                    bdate.Value = ldate
                    If appdate.Value < Me.bdate.Value Then
                        appdate.Value = ldate
                    End If

                    appdate.Value = Now()
                    dayname.Text = Format(appdate.Value, "dddd")
                    userid.Text = sUserId
                End If
            Else
                ' Browse mode with a saved row: after the clear above, fields are refilled from
                ' the live hmapp row, and null columns leave the cleared value.
                If Val(appid.Text) <> 0 Then
                    mQuery = "appid=" + CStr(Val(appid.Text)) + ""
                    mQuery = "select * from hmapp where (iscancel is null or iscancel<=0) and appid=" + CStr(Val(appid.Text)) + " "
                    On Error Resume Next
                    Dim dttest As DataTable = DBFunctions.getdata(dsnCompType, dsnCompStr, mQuery)
                    If dttest.Rows.Count < 1 Then
                    Else

                        If IsDBNull(dttest.Rows(0).Item("drname")) Then
                        Else
                            drname.Text = dttest.Rows(0).Item("drname")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("mrno")) Then
                            mrno.Text = "0"
                        Else
                            mrno.Text = Trim(dttest.Rows(0).Item("mrno"))
                        End If

                        On Error Resume Next
                        If IsDBNull(dttest.Rows(0).Item("fuori")) Then
                        Else
                            fuori.Text = dttest.Rows(0).Item("fuori")
                        End If
                        On Error GoTo 0

                        If IsDBNull(dttest.Rows(0).Item("remarks")) Then
                            remarks.Text = ""
                        Else
                            remarks.Text = dttest.Rows(0).Item("remarks")
                        End If

                        On Error Resume Next
                        If IsDBNull(dttest.Rows(0).Item("reminder")) Then
                        Else
                            reminder.Text = dttest.Rows(0).Item("reminder")
                        End If
                        On Error GoTo 0

                        If IsDBNull(dttest.Rows(0).Item("patientname")) Then
                            patientname.Text = ""
                        Else
                            patientname.Text = dttest.Rows(0).Item("patientname")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("cell")) Then
                            cell.Text = ""
                        Else
                            cell.Text = dttest.Rows(0).Item("cell")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("phone")) Then
                            phone.Text = ""
                        Else
                            phone.Text = dttest.Rows(0).Item("phone")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("userid")) Then
                            userid.Text = ""
                        Else
                            userid.Text = dttest.Rows(0).Item("userid")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("bdate")) Then
                        Else
                            bdate.Value = dttest.Rows(0).Item("bdate")
                        End If

                        If IsDBNull(dttest.Rows(0).Item("appdate")) Then
                        Else
                            appdate.Value = dttest.Rows(0).Item("appdate")
                        End If
                        Dim lapptime As String = ""
                        ' apptime is stored as text such as "02:30 PM", so it is joined to the
                        ' appointment date in sDtFmtSave layout to give CDate a full date and
                        ' time.
                        lapptime = Format(appdate.Value, sDtFmtSave) + " " & dttest.Rows(0).Item("apptime")
                        apptime.Value = CDate(lapptime)

                    End If
                End If
                On Error GoTo 0
            End If
        End If

        ' The day name is recomputed on every refresh, e.g. "Monday" for an appdate falling on a
        ' Monday.
        dayname.Text = Format(appdate.Value, "dddd")
    End Sub

    ''' <summary>
    ''' Locks every editable field when AddMode is below 1 (vbEmpty) and unlocks it otherwise;
    ''' userid is always locked because it is filled from sUserId or the saved row.
    ''' </summary>
    Private Sub ActiForm()
        mrno.ReadOnly = IIf(Me.AddMode < 1, True, False)
        h_mrno.Enabled = IIf(Me.AddMode < 1, False, True)

        drname.Enabled = IIf(Me.AddMode < 1, False, True)
        reminder.Enabled = IIf(Me.AddMode < 1, False, True)

        phone.ReadOnly = IIf(Me.AddMode < 1, True, False)
        cell.ReadOnly = IIf(Me.AddMode < 1, True, False)
        patientname.ReadOnly = IIf(Me.AddMode < 1, True, False)
        remarks.ReadOnly = IIf(Me.AddMode < 1, True, False)

        userid.ReadOnly = True


        fuori.Enabled = IIf(Me.AddMode < 1, False, True)

        apptime.Enabled = True

        ButtRefr()

        ' Focus moves to mrno only in add or edit mode, where it can be typed in.
        If AddMode = vbEmpty Then Exit Sub
        If mrno.Enabled = True Then mrno.Focus()
    End Sub

    ''' <summary>
    ''' Save and Revert are usable only in add or edit mode; Exit always stays enabled.
    ''' </summary>
    Private Sub ButtRefr()
        cmdSav.Enabled = False
        cmdRev.Enabled = False

        cmdExt.Enabled = True

        If AddMode = vbEmpty Then
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Starting a new appointment is possible only from browse mode; with AddMode vbNull and CurRec
    ''' vbEmpty, InitReco skips its lookup and RefrForm sets new-appointment defaults.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode <> vbEmpty Then
        Else
            AddMode = vbNull
            CurRec = vbEmpty
            Call InitReco()
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit mode for the appointment on screen without reloading it; an appid of 0 or
    ''' "**NEW**" is refused.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If AddMode = vbEmpty Then
            sIsErrors = 0

            If sIsErrors <= 0 And Val(appid.Text) <= 0 Then
                MsgBox("Invalid  Appointment Id!", , "WARNING") : sIsErrors = sIsErrors + 1
            End If

            If sIsErrors > 0 Then Exit Sub

            AddMode = vbNull
        End If
        Call ActiForm()
    End Sub

    ''' <summary>
    ''' Cancelling is a soft delete: iscancel is set to 1, and every lookup in this form filters on
    ''' iscancel, so the row is no longer found but stays in the table.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lAnswer As VariantType
        If AddMode = vbEmpty Then
            sIsErrors = 0
            ' A count left by an earlier save's checks does not stop the cancel.
            misErrors = vbEmpty

            If sIsErrors <= 0 And Val(appid.Text) <= 0 Then
                lAnswer = MsgBox("Invalid  Appointment Id!", , "WARNING") : sIsErrors = sIsErrors + 1
            End If

            If sIsErrors > 0 Then Exit Sub

            If misErrors > 0 Then Exit Sub

            lAnswer = MsgBox("Are You Sure, Cancel this Appointment ?", MsgBoxStyle.YesNo, "Question")
            If lAnswer = vbYes Then
                misErrors = vbEmpty : sErrMessage = ""
                mQuery = "update hmapp set iscancel=1 where appid=" + CStr(Val(appid.Text)) + ""
                sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

                If Len(Trim(sErrMessage)) > 0 Then
                    MsgBox(sErrMessage)
                    Exit Sub
                End If

                If Len(Trim(sErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = sErrMessage
                    MsgBox("Cancellation Failed " & Trim(sErrMessage))
                    Exit Sub
                End If

                MsgBox("Appointment Cancelled Seccessfully!")

                ' With appid blank and browse mode set, InitReco finds no row and clears the form.
                appid.Text = ""
                AddMode = vbEmpty
                CurRec = vbEmpty
                Call InitReco()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Checks the entries, gets an appid if the appointment is new, writes every field in one
    ''' update, then fills apptimen from the stored time text.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        If Len(Trim(userid.Text)) <= 0 Then
            userid.Text = sUserId
        End If

        misErrors = vbEmpty
        ' The checks run in this order, and each runs only while none has failed, so only the
        ' first problem is reported.
        If misErrors <= 0 And (IsDBNull(bdate.Value)) Then MsgBox("Date not properly entered!", , "WARNING") : misErrors = misErrors + 1
        If misErrors <= 0 And Len(Trim(drname.Text)) <= 0 Then MsgBox("Enter proper Clinic Code, save will not process further", , "WARNING") : misErrors = misErrors + 1
        ' Val reads the leading digits of the time text, so a text that begins with 0 or a
        ' non-digit is refused.
        If misErrors <= 0 And Val(apptime.Text) <= 0 Then MsgBox("Please select proper Appointment Time", , "WARNING") : misErrors = misErrors + 1
        If misErrors <= 0 And Len(Trim(reminder.Text)) <= 0 Then MsgBox("Invalid Reminder Status, Please select it properly", , "WARNING") : misErrors = misErrors + 1


        If misErrors > 0 Then Exit Sub

        txtMessage.Text = ""
        misErrors = vbEmpty : sErrMessage = ""

        ' Apostrophes are removed from the patient name, not doubled as in the other text columns,
        ' and the cleaned name is written back to the box.
        patientname.Text = Trim(Replace(patientname.Text, "'", ""))

        If Len(Trim(fuori.Text)) <= 0 Then
            fuori.Text = "INIT"
        End If

        ' A new appid is one more than the current maximum, e.g. 41 gives 42, and a bare row is
        ' inserted first so the update below has a row to fill.
        If Val(appid.Text) <= 0 Or (Trim(appid.Text) = "**NEW**") Then
            mQuery = "select max(isnull(appid,0)) as appid from hmapp  "
            appid.Text = Val(DBFunctions.GetItem(dsnCompType, dsnCompStr, mQuery))

            appid.Text = Val(appid.Text) + 1
            mQuery = "Insert Into hmapp(appid) "
            mQuery = mQuery & "Values(" & Val(appid.Text) & ""
            mQuery = mQuery & ") "
            sErrMessage = DBFunctions.Exec_SQL(dsnCompType, dsnCompStr, mQuery)

            If Len(Trim(sErrMessage)) > 0 Then
                ' The number was not taken, so the next save asks for a new one.
                appid.Text = "**NEW**"
                MsgBox(sErrMessage)
                Exit Sub
            End If
        End If

        Dim lapptime As String = ""
        ' "hh:mm tt" always gives a two-digit 12-hour hour, so the Mid positions below are fixed:
        ' "02:30 PM" gives hour 2, minute 30 and "PM".
        lapptime = Format(apptime.Value, "hh:mm tt")
        Dim lampm As String = UCase(Mid(lapptime, 7, 2))
        Dim lhr As Integer = Val(Mid(lapptime, 1, 2))
        Dim lmn As Integer = Val(Mid(lapptime, 4, 2))


        ' Hour is turned to 24-hour form for napptimehr. Example: "02:30 PM" stores 14 and 30.
        ' "12:xx PM" keeps 12 and "12:xx AM" stores 0.
        If UCase(lampm) = "PM" And lhr < 12 Then
            lhr = lhr + 12
        End If
        If UCase(lampm) = "AM" And lhr = 12 Then lhr = 0

        ' sErrMessage is empty here, because a failed insert has already left the handler.
        If Len(Trim(sErrMessage)) <= 0 Then

            ' Text values have apostrophes doubled so they stay inside their quotes, reminder is
            ' stored upper-cased, and iscancel=0 marks the row active.
            mQuery = "Update hmapp Set "
            mQuery = mQuery & "bdate='" + Format(bdate.Value, sDtQuery) + "',"
            mQuery = mQuery & "patientname='" + Trim(Replace(patientname.Text, "'", "")) + "',"
            mQuery = mQuery & "mrno=" & Val(mrno.Text) & ","
            mQuery = mQuery & "consid=" & Val(drname.SelectedValue) & ","
            mQuery = mQuery & "drname='" & Replace(drname.Text, "'", "''") & "',"
            mQuery = mQuery & "phone='" & Replace(phone.Text, "'", "''") & "',"
            mQuery = mQuery & "cell='" & Replace(cell.Text, "'", "''") & "',"
            mQuery = mQuery & "fuori='" + Trim(Replace(fuori.Text, "'", "")) + "',"
            mQuery = mQuery & "remarks='" & Replace(remarks.Text, "'", "''") & "',"
            mQuery = mQuery & "reminder='" & Replace(Trim(UCase(reminder.Text)), "'", "''") & "',"
            mQuery = mQuery & "userid='" + Replace(Trim(userid.Text), "'", "''") + "',"
            mQuery = mQuery & "appdate='" + Format(appdate.Value, sDtQuery) + "',"
            mQuery = mQuery & "apptime='" + lapptime + "',"
            mQuery = mQuery & "napptimehr=" + CStr(lhr) + ","
            mQuery = mQuery & "napptimemn=" + CStr(lmn) + ","
            mQuery = mQuery & "napptimeampm='" + lampm + "',iscancel=0"
            mQuery = mQuery & " where appid=" & Val(appid.Text) & " "

            sErrMessage = DBFunctions.Exec_SQL(dsnCompType, dsnCompStr, mQuery)

            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage)
                Exit Sub
            End If
        End If

        ' apptimen is minutes from midnight, read back from the apptime text just stored by the
        ' update above, so this must run after it. The text must keep the "hh:mm tt" layout: hour
        ' at 1-2, minutes at 4-5, AM/PM at 7-8. Hour 12 counts as 0. Example: "09:15 AM" gives
        ' 9*60+15 = 555, and "12:05 AM" gives 5.
        mQuery = "update hmapp set apptimen = ((cast(left(apptime,2) as int)%12)*60)+(cast(substring(apptime,4,2) as int)) where substring(apptime,7,2)='AM' and appid=" & Val(appid.Text) & " "
        sErrMessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        ' PM rows add 720 for the half day. Example: "02:30 PM" gives 720+120+30 = 870, and
        ' "12:30 PM" gives 720+0+30 = 750.
        ' sErrMessage now holds this update's result, and that result decides the report-or-close
        ' branch below.
        mQuery = "update hmapp set apptimen = 720+((cast(left(apptime,2) as int)%12)*60)+(cast(substring(apptime,4,2) as int)) where substring(apptime,7,2)='PM' and appid=" & Val(appid.Text) & " "
        sErrMessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)


        ' A positive appid means a row exists for it, so CurRec marks the form as backed by a
        ' saved record.
        If Val(appid.Text) > 0 Then
            CurRec = vbNull
        Else
            MsgBox("Saving Error!, please resave!")
            Exit Sub
        End If


        If Len(Trim(sErrMessage)) > 0 Then
            misErrors = misErrors + 1
            txtMessage.Text = sErrMessage
            MsgBox("Saving Failed " & Trim(sErrMessage))
        Else
            ' issaveapp = 1 tells the caller that an appointment was saved.
            DLLModule.issaveapp = 1
            Me.Close()

            mCurrDate = Now()

            ' Browse mode with CurRec vbNull makes RefrForm reload the saved row and ActiForm lock
            ' the fields again.
            AddMode = vbEmpty
            CurRec = vbNull
            Call RefrForm()
            Call ActiForm()

        End If

    End Sub

    ''' <summary>
    ''' Throws away unsaved changes: browse mode is restored and InitReco reloads the row for appid,
    ''' or clears the form when appid is "**NEW**" or 0.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        Call InitReco()
    End Sub

    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub
    Private Sub h_mrno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_mrno.Click
        ' HelpShow returns the chosen MR number, which is put into the box.
        mrno.Text = HelpShow("mrno", Me.Name, mrno.Text, "mrno", "")
        ' Focus returns to mrno so that leaving it runs the patient lookup in mrno_LostFocus.
        mrno.Focus()
    End Sub

    Private Sub mrno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mrno.KeyDown
        ' F2 in the MR number box opens the same lookup as the h_mrno button.
        If e.KeyCode = Keys.F2 Then
            mrno.Text = HelpShow("mrno", Me.Name, mrno.Text, "mrno", "")
            ' Focus returns to mrno so that leaving the box runs the patient lookup in
            ' mrno_LostFocus.
            mrno.Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the MR number box loses focus, patient name, cell and phone are filled from the active
    ''' patient with that MR number.
    ''' </summary>
    Private Sub mrno_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mrno.LostFocus
        ' A blank or zero MR number skips the lookup and leaves the patient fields as they are.
        If Val(mrno.Text) <= 0 Then Exit Sub
        mFindQuery = ""
        If Val(mrno.Text) <> 0 Then
            If Len(Trim(mFindQuery)) <> 0 Then mFindQuery = mFindQuery + "&"
            mFindQuery = mFindQuery + "mrno=" + Trim(mrno.Text) + ""
        End If


        mQuery = "select * from hmpatients where (iscancel is null or iscancel<=0) and MRNO=" + CStr(Val(mrno.Text)) + " "
        On Error Resume Next
        Dim dttest As DataTable = DBFunctions.getdata(dsnCompType, dsnCompStr, mQuery)
        If dttest.Rows.Count < 1 Then

            ' An unknown MR number is reported only in add or edit mode, and focus goes back to
            ' the box so it can be corrected.
            If AddMode >= 1 Then
                MsgBox("Invalid Code, Please re-enter correct one!") : mrno.Focus()
            End If

        Else

            ' Only non-null columns overwrite the boxes; a null column leaves the earlier text in
            ' place.
            If IsDBNull(dttest.Rows(0).Item("patientname")) Then
            Else
                patientname.Text = dttest.Rows(0).Item("patientname")
            End If

            If IsDBNull(dttest.Rows(0).Item("cell")) Then
            Else
                cell.Text = dttest.Rows(0).Item("cell")
            End If

            If IsDBNull(dttest.Rows(0).Item("phone")) Then
            Else
                phone.Text = dttest.Rows(0).Item("phone")
            End If

        End If
        On Error GoTo 0
    End Sub

    Private Sub mrno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mrno.TextChanged

    End Sub

End Class
