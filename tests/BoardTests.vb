Public Class BoardTests
    <Fact>
    Public Sub GetDetailListsLiveAppointmentsInTimeOrderWithTotals()
        ResetDb()
        Dim dDay As Date = Today.AddDays(3)
        Book(1, 1, dDay, "02:30 PM", 1001, "ALI RAZA")
        Book(2, 1, dDay, "09:15 AM", 1002, "SARA NOOR")
        Book(3, 1, dDay, "11:00 AM", 1001, "CANCELLED ONE", 1)
        Book(4, 2, dDay, "10:00 AM", 1002, "OTHER DOCTOR")
        Book(5, 1, dDay.AddDays(1), "10:00 AM", 1002, "OTHER DAY")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub()
                  Assert.Equal(New String() {"DR. ALPHA", "DR. BETA"}, oBoard.drname.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("consname"))).ToArray())
                  Assert.Equal(Today, oBoard.appdate.Value.Date)
                  Assert.Equal(Format(Today, "dddd"), oBoard.dayname.Text)
                  oBoard.drname.SelectedValue = 1
                  oBoard.appdate.Value = dDay
                  oBoard.btnGetDetail.PerformClick()
              End Sub,
              Sub()
                  Assert.Equal(New Object() {2, 1}, oBoard.FindGrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("appid").Value).ToArray())
                  Assert.Equal("2", oBoard.tpatients.Text)
                  Assert.Equal("0", oBoard.tbooked.Text)
                  Assert.Equal("2", oBoard.tvacant.Text)
              End Sub)
    End Sub
End Class
