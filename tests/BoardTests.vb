''' <summary>The board: its list, totals, Search and Receipt.</summary>
Public Class BoardTests
    ''' <summary>
    ''' Three days ahead, so a board that has moved here differs from the date it opens on, Today.
    ''' </summary>
    Private ReadOnly mDay As Date = Today.AddDays(3)

    <Fact>
    Public Sub GetDetailListsLiveAppointmentsInTimeOrderWithTotals()
        ResetDb()
        ' Book's hour is Val of the first two characters Mod 12, plus 12 for PM: "02:30 PM" gives
        ' 14 and apptimen 14*60+30 = 870. Only appointments 1, 2 and 6 fit doctor 1 on mDay; 3 is
        ' cancelled, 4 is doctor 2's and 5 is on the next day.
        Book(1, 1, mDay, "02:30 PM", 1001, "ALI RAZA")
        Book(2, 1, mDay, "09:15 AM", 1002, "SARA NOOR")
        Book(3, 1, mDay, "11:00 AM", 1001, "CANCELLED ONE", 1)
        Book(4, 2, mDay, "10:00 AM", 1002, "OTHER DOCTOR")
        Book(5, 1, mDay.AddDays(1), "10:00 AM", 1002, "OTHER DAY")
        ' A slot with no patient counts among the patients but is not booked.
        Book(6, 1, mDay, "12:00 PM", 0, "")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub()
                  ' Consid 2 is DR. ALPHA, so this order shows the list is sorted by name, not by
                  ' id.
                  Assert.Equal(New String() {"DR. ALPHA", "DR. BETA"}, oBoard.drname.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("consname"))).ToArray())
                  Assert.Equal(Today, oBoard.appdate.Value.Date)
                  Assert.Equal(Format(Today, "dddd"), oBoard.dayname.Text)
                  oBoard.drname.SelectedValue = 1
                  oBoard.appdate.Value = mDay
                  oBoard.btnGetDetail.PerformClick()
                  ' Time order, not appid order: 09:15 AM (555), 12:00 PM (720), 02:30 PM (870).
                  Assert.Equal({"2", "6", "1"}, Listed(oBoard.FindGrid, "appid"))
                  ' Three slots, two of them with a patient, so vacant is 3 - 2 = 1.
                  Assert.Equal({"3", "2", "1"}, {oBoard.tpatients.Text, oBoard.tbooked.Text, oBoard.tvacant.Text})
                  ' Another doctor clears the list until Get Detail; another date lists at once.
                  oBoard.drname.SelectedValue = 2
                  Assert.Empty(Listed(oBoard.FindGrid, "appid"))
                  oBoard.btnGetDetail.PerformClick()
                  Assert.Equal({"4"}, Listed(oBoard.FindGrid, "appid"))
                  oBoard.drname.SelectedValue = 1
                  oBoard.appdate.Value = mDay.AddDays(1)
                  ' No Get Detail press here: the date change alone relists.
                  Assert.Equal({"5"}, Listed(oBoard.FindGrid, "appid"))
                  oBoard.appdate.Value = mDay.AddDays(2)
                  Assert.Equal({"0", "0", "0"}, {oBoard.tpatients.Text, oBoard.tbooked.Text, oBoard.tvacant.Text})
              End Sub)
    End Sub

    <Fact>
    Public Sub SearchMovesTheBoardToThePickedAppointment()
        ResetDb()
        ' A pick of 2 must change both the doctor and the date; the cancelled 3 stays out of the
        ' find list.
        Book(1, 2, Today, "10:00 AM", 1002, "SARA NOOR")
        Book(2, 1, mDay, "11:00 AM", 1001, "ALI RAZA")
        Book(3, 1, mDay, "09:00 AM", 1001, "ALI RAZA", 1)
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() oBoard.cmdFind.PerformClick(),
              Sub()
                  ' Closed without a pick: the board stays as it was.
                  Assert.Equal(2, Open(Of HMFindApp).FindGrid.Rows.Count)
                  Open(Of HMFindApp).Close()
              End Sub,
              Sub()
                  ' Closing without a pick leaves sfindappid at 0 and the board on Today.
                  Assert.Equal(0, sfindappid)
                  Assert.Equal(Today, oBoard.appdate.Value.Date)
                  oBoard.cmdFind.PerformClick()
              End Sub,
              Sub()
                  ' Searched as "%RAZ%", which only ALI RAZA's live appointment 2 matches.
                  Open(Of HMFindApp).txtFind.Text = "raz"
                  Open(Of HMFindApp).txtFind.Focus()
                  ' ProcessCmdKey turns Enter in the search box into a requery and swallows the
                  ' key.
                  SendKeys.Send("{ENTER}")
              End Sub,
              Sub()
                  Dim oFind As HMFindApp = Open(Of HMFindApp)()
                  Assert.Equal({"2"}, Listed(oFind.FindGrid, "appid"))
                  ' With no help name, PickRow copies appid, drname and appdate into the find
                  ' globals, then closes the dialog.
                  CallMember(oFind.FindGrid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
              End Sub,
              Sub()
                  Assert.Equal(2, sfindappid)
                  Assert.Equal("DR. BETA", oBoard.drname.Text)
                  Assert.Equal(mDay, oBoard.appdate.Value.Date)
                  Assert.Equal({"2"}, Listed(oBoard.FindGrid, "appid"))
              End Sub)
    End Sub

    <Fact>
    Public Sub ReceiptShowsTheClickedAppointmentOrSaysItIsGone()
        ResetDb()
        Book(7, 1, Today, "10:00 AM", 1001, "ALI RAZA")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub()
                  oBoard.drname.SelectedValue = 1
                  oBoard.btnGetDetail.PerformClick()
                  ' Clicking a cell of the listed row is what enables Receipt.
                  CallMember(oBoard.FindGrid, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
                  Assert.True(oBoard.btnReceipt.Enabled)
                  oBoard.btnReceipt.PerformClick()
              End Sub,
              Sub()
                  ' The receipt lookup skips rows whose iscancel is above 0, so this press gets
                  ' the not-found box.
                  Sql("update hmapp set iscancel=1 where appid=7")
                  oBoard.btnReceipt.PerformClick()
              End Sub)
        ' One box per Receipt press.
        Assert.Equal(2, Messages.Count)
        ' Date and time are formatted as ShowSourceDoc formats them; DR. BETA is consid 1, and
        ' tester is the userid that Book writes.
        For Each sPart As String In {"7", Format(Today, "dd/MMM/yyyy") & " 10:00 AM", "DR. BETA", "ALI RAZA", "1001", "tester"}
            Assert.Contains(sPart, Messages(0))
        Next
        Assert.Contains("not found", Messages(1))
    End Sub
End Class
