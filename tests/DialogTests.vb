''' <summary>The new and edit dialogs: patient help and lookup, edit, cancel, undo, close.</summary>
Public Class DialogTests
    ''' <summary>Lists doctor 1's day on the board and double-clicks its first row.</summary>
    Private Sub EditFirstRow(ByVal oBoard As HMUpdtHMAPP)
        oBoard.drname.SelectedValue = 1
        oBoard.btnGetDetail.PerformClick()
        ' Double-clicking a board row opens the edit dialog on it.
        CallMember(oBoard.FindGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
    End Sub

    <Fact>
    Public Sub PatientHelpAndLookupFillThePatient()
        ResetDb()
        ' The dialog is opened alone, without the board, with doctor 1 handed over through
        ' sconsid.
        sconsid = 1
        Dim oNew As New HMUpdtHMAPPnew
        Drive(oNew,
              Sub()
                  ' A phone typed first shows whether a patient with no phone on record overwrites
                  ' it.
                  oNew.phone.Text = "042999"
                  oNew.mrno.Focus()
                  ' OnKeyDown is protected, so it is called by reflection; F2 opens the patient
                  ' help.
                  CallMember(oNew.mrno, "OnKeyDown", New KeyEventArgs(Keys.F2))
              End Sub,
              Sub()
                  Dim oHelp As HMFindApp = Open(Of HMFindApp)()
                  ' The help lists live patients by name; OLD GONE is cancelled and left out.
                  Assert.Equal({"ALI RAZA", "SARA NOOR"}, Listed(oHelp.FindGrid, "patientname"))
                  ' Matches SARA NOOR's cell through the query's cell like test.
                  oHelp.txtFind.Text = "0300222"
                  oHelp.txtFind.Focus()
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub()
                  Assert.Equal(1, Open(Of HMFindApp).FindGrid.Rows.Count)
                  ' HelpShow hands the picked row's field back to mrno; the help name keeps the
                  ' appointment globals untouched.
                  CallMember(Open(Of HMFindApp).FindGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
              End Sub,
              Sub()
                  Assert.Equal("1002", oNew.mrno.Text)
                  ' Leaving mrno fills the patient from the record.
                  oNew.remarks.Focus()
                  ' The record has no phone, so the typed one stays.
                  Assert.Equal({"SARA NOOR", "0300222", "042999"}, {oNew.patientname.Text, oNew.cell.Text, oNew.phone.Text})
                  ' Opens the help again, to be closed without a pick.
                  oNew.h_mrno.PerformClick()
              End Sub,
              Sub() Open(Of HMFindApp).Close(),
              Sub()
                  ' A close without a pick keeps 1002, since HelpShow then returns the value it
                  ' was given.
                  Assert.Equal("1002", oNew.mrno.Text)
                  ' 1003 exists but is cancelled, so leaving the field gives the single Invalid
                  ' Code box.
                  oNew.mrno.Text = "1003"
                  oNew.remarks.Focus()
              End Sub,
              Sub() oNew.mrno.Text = "")
        Assert.Equal({"Invalid Code, Please re-enter correct one!"}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub EditFromTheBoardSavesTheChanges()
        ResetDb()
        Book(1, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() EditFirstRow(oBoard),
              Sub()
                  Dim oUpd As HMUpdtHMAPPupd = Open(Of HMUpdtHMAPPupd)()
                  ' The edit dialog loads row 1 and shows its time as 10:00 AM.
                  Assert.Equal({"1", "1001", "ALI RAZA", "10:00 AM"}, {oUpd.appid.Text, oUpd.mrno.Text, oUpd.patientname.Text, Format(oUpd.apptime.Value, "hh:mm tt")})
                  Assert.True(oUpd.cmdSav.Enabled)
                  oUpd.mrno.Focus()
                  CallMember(oUpd.mrno, "OnKeyDown", New KeyEventArgs(Keys.F2))
              End Sub,
              Sub()
                  Open(Of HMFindApp).FindGrid.Focus()
                  ' Row 1 of the name-sorted help is SARA NOOR; Enter on a grid row picks it
                  ' through ProcessCmdKey.
                  Open(Of HMFindApp).FindGrid.CurrentCell = Open(Of HMFindApp).FindGrid.Rows(1).Cells(0)
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub()
                  Dim oUpd As HMUpdtHMAPPupd = Open(Of HMUpdtHMAPPupd)()
                  oUpd.remarks.Focus()
                  oUpd.remarks.Text = "SECOND VISIT"
                  ' 12:30 is stored as apptimen 12*60+30 = 750, which the final assert reads.
                  oUpd.apptime.Value = Today.AddHours(12).AddMinutes(30)
                  oUpd.cmdSav.PerformClick()
              End Sub,
              Sub() Assert.Equal({"SARA NOOR", "12:30 PM", "SECOND VISIT"}, {Listed(oBoard.FindGrid, "patientname")(0), Listed(oBoard.FindGrid, "apptime")(0), Listed(oBoard.FindGrid, "remarks")(0)}))
        Assert.Equal("750", CStr(Rows("select apptimen from hmapp where appid=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub DeleteCancelsOnlyWhenConfirmed()
        ResetDb()
        Book(1, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        Book(2, 1, Today, "11:00 AM", 1002, "SARA NOOR")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() EditFirstRow(oBoard),
              Sub()
                  Answer = DialogResult.No
                  ' Answered No, the dialog still closes and nothing is cancelled.
                  Open(Of HMUpdtHMAPPupd).cmdDel.PerformClick()
              End Sub,
              Sub()
                  Assert.Empty(Application.OpenForms.OfType(Of HMUpdtHMAPPupd))
                  Assert.Equal({"1", "2"}, Listed(oBoard.FindGrid, "appid"))
                  Answer = DialogResult.Yes
                  ' Reopens row 1 to delete it, this time answering Yes.
                  CallMember(oBoard.FindGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
              End Sub,
              Sub() Open(Of HMUpdtHMAPPupd).cmdDel.PerformClick(),
              Sub()
                  Assert.Empty(Application.OpenForms.OfType(Of HMUpdtHMAPPupd))
                  ' Appointment 1 leaves the list, but its row stays in the table with iscancel 1.
                  Assert.Equal({"2"}, Listed(oBoard.FindGrid, "appid"))
              End Sub)
        ' Two confirmations, one per Delete press, and the success box only after Yes; the text is
        ' matched exactly.
        Assert.Equal({"Are You Sure, Delete this Appointment ?", "Are You Sure, Delete this Appointment ?", "Appointment Cancelled Seccessfully!"}, Messages.ToArray())
        Assert.Equal("1", CStr(Rows("select iscancel from hmapp where appid=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub UndoDropsTheEditsAndCloseClosesEveryForm()
        ResetDb()
        Book(1, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() EditFirstRow(oBoard),
              Sub()
                  Dim oUpd As HMUpdtHMAPPupd = Open(Of HMUpdtHMAPPupd)()
                  oUpd.remarks.Text = "CHANGED"
                  oUpd.patientname.Text = "CHANGED"
                  ' Undo restores what the dialog loaded: Book stored empty remarks and ALI RAZA.
                  oUpd.cmdRev.PerformClick()
                  Assert.Equal({"", "ALI RAZA"}, {oUpd.remarks.Text, oUpd.patientname.Text})
                  oUpd.cmdExt.PerformClick()
              End Sub,
              Sub()
                  Assert.Empty(Application.OpenForms.OfType(Of HMUpdtHMAPPupd))
                  oBoard.btnApp.PerformClick()
              End Sub,
              Sub()
                  Dim oNew As HMUpdtHMAPPnew = Open(Of HMUpdtHMAPPnew)()
                  oNew.remarks.Text = "CHANGED"
                  ' In the new dialog, Undo empties the typed remarks.
                  oNew.cmdRev.PerformClick()
                  Assert.Equal("", oNew.remarks.Text)
                  oNew.cmdExt.PerformClick()
              End Sub,
              Sub()
                  Assert.Empty(Application.OpenForms.OfType(Of HMUpdtHMAPPnew))
                  oBoard.cmdExt.PerformClick()
              End Sub)
        ' LeftOpen stays 0 when Drive never had to close a form, so the board's Close left none
        ' open.
        Assert.Equal(0, LeftOpen)
        ' The undone edit never reached the table.
        Assert.Equal("", CStr(Rows("select remarks from hmapp where appid=1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextFieldInEveryForm()
        ResetDb()
        Book(1, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub()
                  oBoard.drname.Focus()
                  ' Enter is expected to move focus to the next field, checked in all three forms.
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub()
                  Assert.Same(oBoard.appdate, oBoard.ActiveControl)
                  oBoard.btnApp.PerformClick()
              End Sub,
              Sub()
                  Open(Of HMUpdtHMAPPnew).mrno.Focus()
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub()
                  Assert.Same(Open(Of HMUpdtHMAPPnew).patientname, Open(Of HMUpdtHMAPPnew).ActiveControl)
                  Open(Of HMUpdtHMAPPnew).Close()
              End Sub,
              Sub() EditFirstRow(oBoard),
              Sub()
                  Open(Of HMUpdtHMAPPupd).appdate.Focus()
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub() Assert.Same(Open(Of HMUpdtHMAPPupd).apptime, Open(Of HMUpdtHMAPPupd).ActiveControl))
    End Sub

    <Fact>
    Public Sub AHandedOverPatientOpensEitherDialogInAddMode()
        ResetDb()
        Book(1, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        sconsid = 1
        ' The same handed-over checks run on both dialogs; controls are found by name, since both
        ' are used as Form.
        For Each oDialog As Form In {New HMUpdtHMAPPnew, New HMUpdtHMAPPupd}
            Dim Field As Func(Of String, Control) = Function(sName) oDialog.Controls.Find(sName, True)(0)
            ' Set before each dialog opens, so the value is there when the dialog starts.
            sFindMRNo = 1002
            Drive(oDialog,
                  Sub()
                      ' The dialog is expected to take the patient and reset sFindMRNo to 0.
                      Assert.Equal(0, sFindMRNo)
                      ' Add mode: appid reads **NEW**, and phone is empty because patient 1002 has
                      ' none.
                      Assert.Equal({"**NEW**", "SARA NOOR", "0300222", ""}, {"appid", "patientname", "cell", "phone"}.Select(Function(s) Field(s).Text).ToArray())
                      CType(Field("apptime"), DateTimePicker).Value = Today.AddHours(15)
                      ' Save is a ToolStrip item, reached by name through the strip's Items.
                      CType(Field("ToolStrip"), ToolStrip).Items("cmdSav").PerformClick()
                  End Sub)
        Next
        ' One saved row per dialog, both for doctor 1; Book's appointment is for patient 1001 and
        ' is not counted.
        Assert.Equal({"SARA NOOR", "SARA NOOR"}, Rows("select patientname from hmapp where mrno=1002 and consid=1 order by appid").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub
End Class
