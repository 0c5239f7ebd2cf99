''' <summary>New Appointment from the board: booking, the time fields and Save's checks.</summary>
Public Class BookingTests
    ''' <summary>
    ''' Two days ahead, so the stored appdate can be told apart from bdate, which is Today.
    ''' </summary>
    Private ReadOnly mDay As Date = Today.AddDays(2)

    ''' <summary>Opens New Appointment on the board for doctor 1 on mDay.</summary>
    Private Sub OpenNew(ByVal oBoard As HMUpdtHMAPP)
        oBoard.drname.SelectedValue = 1
        oBoard.appdate.Value = mDay
        oBoard.btnApp.PerformClick()
    End Sub

    ''' <summary>
    ''' Focus goes to mrno and then off it, after which the tests expect the patient's name filled
    ''' from hmpatients; nHour is on a 24-hour clock.
    ''' </summary>
    Private Sub Fill(ByVal sMrNo As String, ByVal nHour As Integer, ByVal nMinute As Integer)
        Dim oNew As HMUpdtHMAPPnew = Open(Of HMUpdtHMAPPnew)()
        oNew.mrno.Focus()
        oNew.mrno.Text = sMrNo
        oNew.patientname.Focus()
        oNew.apptime.Value = Today.AddHours(nHour).AddMinutes(nMinute)
    End Sub

    <Fact>
    Public Sub BookingFromTheBoardStoresTheTimeFieldsAndListsIt()
        ResetDb()
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() OpenNew(oBoard),
              Sub()
                  Dim oNew As HMUpdtHMAPPnew = Open(Of HMUpdtHMAPPnew)()
                  Assert.Equal("DR. BETA", oNew.drname.Text)
                  Assert.Equal(mDay, oNew.appdate.Value.Date)
                  ' The new dialog takes its doctor and date from the board, and reminder starts
                  ' as PENDING.
                  Assert.Equal("PENDING", oNew.reminder.Text)
                  Fill("1001", 14, 30)
                  Assert.Equal("ALI RAZA", oNew.patientname.Text)
                  oNew.cmdSav.PerformClick()
              End Sub,
              Sub() oBoard.btnApp.PerformClick(),
              Sub()
                  Fill("1002", 9, 5)
                  Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick()
              End Sub,
              Sub() Assert.Equal({"2", "1"}, Listed(oBoard.FindGrid, "appid")))
        ' Neither save raised a message box.
        Assert.Empty(Messages)
        Dim dtRows As DataTable = Rows("select * from hmapp order by appid")
        Assert.Equal(2, dtRows.Rows.Count)
        With dtRows.Rows(0)
            ' Cell and phone come from patient 1001's record, and userid is sUserId as ResetDb
            ' sets it. 14:30 is stored as 02:30 PM with hour 14, PM and apptimen 14*60+30 = 870;
            ' iscancel starts at 0.
            Assert.Equal({"1", "DR. BETA", "ALI RAZA", "1001", "0300111", "042111", "PENDING", "INIT", "tester", "02:30 PM", "14", "30", "PM", "870", "0"},
                         {.Item("consid"), .Item("drname"), .Item("patientname"), .Item("mrno"), .Item("cell"), .Item("phone"), .Item("reminder"), .Item("fuori"), .Item("userid"), .Item("apptime"), .Item("napptimehr"), .Item("napptimemn"), .Item("napptimeampm"), .Item("apptimen"), .Item("iscancel")}.Select(Function(o) CStr(o)).ToArray())
            Assert.Equal(mDay, .Item("appdate"))
            Assert.Equal(Today, .Item("bdate"))
        End With
        With dtRows.Rows(1)
            ' 09:05 gives 9*60+5 = 545.
            Assert.Equal({"09:05 AM", "9", "5", "AM", "545"}, {.Item("apptime"), .Item("napptimehr"), .Item("napptimemn"), .Item("napptimeampm"), .Item("apptimen")}.Select(Function(o) CStr(o)).ToArray())
        End With
    End Sub

    <Fact>
    Public Sub NoonKeepsHourTwelveAndMidnightCountsFromZero()
        ResetDb()
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() OpenNew(oBoard),
              Sub()
                  Fill("1001", 12, 15)
                  Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick()
              End Sub,
              Sub() oBoard.btnApp.PerformClick(),
              Sub()
                  Fill("1002", 0, 5)
                  Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick()
              End Sub)
        Dim dtRows As DataTable = Rows("select * from hmapp order by appid")
        With dtRows.Rows(0)
            ' Noon keeps hour 12 (not 0 or 24) and PM, with apptimen 12*60+15 = 735.
            Assert.Equal({"12:15 PM", "12", "15", "PM", "735"}, {.Item("apptime"), .Item("napptimehr"), .Item("napptimemn"), .Item("napptimeampm"), .Item("apptimen")}.Select(Function(o) CStr(o)).ToArray())
        End With
        ' 00:05 shows as 12:05 AM but counts from hour 0: apptimen is 5, not 725.
        Assert.Equal({"12:05 AM", "5"}, {CStr(dtRows.Rows(1)("apptime")), CStr(dtRows.Rows(1)("apptimen"))})
    End Sub

    <Fact>
    Public Sub ResaveAfterAnotherUserTookTheNumberBooksTheNextOne()
        ResetDb()
        ' Appointment 1 exists, so the save below tries number 2.
        Book(1, 1, mDay, "09:00 AM", 1002, "SARA NOOR")
        Dim oBoard As New HMUpdtHMAPP
        Using oOther As Common.DbConnection = Common.DbProviderFactories.GetFactory(dsnCompType).CreateConnection()
            Drive(oBoard,
                  Sub() OpenNew(oBoard),
                  Sub()
                      ' Another user books number 2 and commits while this save's insert of 2 waits.
                      oOther.ConnectionString = dsnCompStr
                      oOther.Open()
                      ' The other connection inserts 2 without committing; PostgreSQL then makes a
                      ' second insert of key 2 wait on this transaction.
                      Dim oTrans As Common.DbTransaction = oOther.BeginTransaction()
                      Dim oCmd As Common.DbCommand = oOther.CreateCommand()
                      oCmd.Transaction = oTrans
                      oCmd.CommandText = "insert into hmapp (appid, patientname) values (2, 'OTHER USER')"
                      oCmd.ExecuteNonQuery()
                      ' Polls pg_stat_activity every 50 ms, at most 200 times (about ten seconds),
                      ' for a session of this database waiting on a lock. It then commits, so the
                      ' waiting insert fails on the key.
                      Threading.Tasks.Task.Run(Sub()
                                                   For i As Integer = 1 To 200
                                                       If Rows("select 1 from pg_stat_activity where wait_event_type='Lock' and datname=current_database()").Rows.Count > 0 Then Exit For
                                                       Threading.Thread.Sleep(50)
                                                   Next
                                                   oTrans.Commit()
                                               End Sub)
                      Fill("1001", 10, 0)
                      ' The save is expected to wait for that commit, then fail on the key and
                      ' show the box that Drive answers.
                      Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick()
                  End Sub,
                  Sub() Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick(),
                  Sub() Assert.Equal({"1", "3"}, Listed(oBoard.FindGrid, "appid")))
        End Using
        ' Only the failed insert raised a box.
        Assert.Contains("duplicate key", Assert.Single(Messages))
        Assert.Equal({"SARA NOOR", "OTHER USER", "ALI RAZA"}, Rows("select patientname from hmapp order by appid").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
    End Sub

    <Fact>
    Public Sub SaveRefusesWithoutDoctor()
        ResetDb()
        ' With no doctors left, no doctor can be selected for the new appointment.
        Sql("delete from hmconsultants")
        Dim oBoard As New HMUpdtHMAPP
        Drive(oBoard,
              Sub() OpenNew(oBoard),
              Sub()
                  Fill("1001", 10, 0)
                  Open(Of HMUpdtHMAPPnew).cmdSav.PerformClick()
              End Sub,
              Sub() Assert.True(Open(Of HMUpdtHMAPPnew).Visible))
        Assert.Equal({"Enter proper Clinic Code, save will not process further"}, Messages.ToArray())
        Assert.Equal(0, Rows("select * from hmapp").Rows.Count)
    End Sub
End Class
