' Shows one consultant's appointments for a chosen date in a read-only grid, with totals of
' patients, booked and vacant slots. On load the consultant list is filled from a web API.
' Changing the date reloads the grid through RefrTemplate; changing the consultant only clears it
' until the date changes or btnGetDetail is pressed. A single click copies a row's appid for the
' receipt button, and a double click opens an edit dialog. The new-appointment, edit and find
' dialogs exchange values through shared variables such as sconsid, issaveapp and sfindappid, and
' the grid is reloaded after each dialog closes.
Imports MySql.Data.MySqlClient
Public Class HMUpdtHMAPP
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' These VariantType fields serve only as state markers; Load resets three of them to Empty.
    ''' </summary>
    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    Dim AddMode As VariantType
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    Dim mtranno As Integer
    ' Helps
    Dim dtFindHelpData As System.Data.DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim sErrMessage As String

    'To trap current System Date
    Dim mCurrDate As Date
    Dim mCorrCode As String


    ''' <summary>
    ''' Load sets all four permission flags to True.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    Dim dtTable1 As DataTable
    Dim dtTable2 As DataTable
    Dim mtranno2 As Integer = 0
    Dim mtranno1 As Integer = 0

    Dim dtTable As DataTable
#End Region
    ''' <summary>
    ''' Enter on a numeric box, text box, radio button, date picker, combo box, check box or tab
    ''' control is resent as Tab, which moves focus to the next control, and the key is reported as
    ''' handled. On a split container the base handler is skipped and the function falls through to
    ''' return False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim keyCode As Keys = CType(msg.WParam.ToInt32(), Keys)
        Select Case keyCode
            Case Keys.Enter
                ' Type names are trimmed and upper-cased on both sides, so the match ignores case,
                ' as with "Checkbox" against CheckBox.
                Select Case Me.ActiveControl.GetType().Name.Trim.ToUpper

                    Case "NumericUpDown".ToUpper, "TextBox".ToUpper, "RadioButton".ToUpper, "DateTimePicker".ToUpper, "ComboBox".ToUpper, "Checkbox".ToUpper, "TabControl".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "Splitcontainer".ToUpper
                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return False

    End Function
    Private Sub HMUpdtHMAPP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AlowAdd = True
        AlowEdt = True
        AlowDel = True
        AlowPrnt = True

        ActiInit = VariantType.Empty
        CurRec = VariantType.Empty
        AddMode = VariantType.Empty

        mCurrDate = Now
        Me.KeyPreview = True
        mCorrCode = ""
        appdate.Value = mdateto
        appdate.Value = Now
        appttype.Text = "CONSULTANCY"
        ' Runs last so the date and appointment type are set before the consultant list is filled.
        BindConsultants()
    End Sub
    Private Sub BindConsultants()
        Dim dt As DataTable = HMWebAPIs.hmconsultants_getdata(0, "")
        drname.DisplayMember = "consname"
        drname.ValueMember = "consid"
        drname.DataSource = dt.DefaultView
        ' Selecting index 0 only when rows exist avoids an out-of-range index on an empty table.
        If dt.Rows.Count >= 1 Then
            drname.SelectedIndex = 0
        End If
        drname.Text = ""
    End Sub
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub appdate_ValueChanged(sender As Object, e As EventArgs) Handles appdate.ValueChanged
        FindGrid.DataSource = Nothing
        FindGrid.Refresh()
        dayname.Text = Format(appdate.Value, "dddd")
        RefrTemplate()
    End Sub
    Private Sub RefrTemplate()
        dayname.Text = Format(appdate.Value, "dddd")
        With FindGrid.ColumnHeadersDefaultCellStyle
            .BackColor = Color.Navy
            .ForeColor = Color.White
            .Font = New Font(FindGrid.Font, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
        End With
        With FindGrid
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
            .CellBorderStyle = DataGridViewCellBorderStyle.[Single]
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = False
        End With

        ' Cancelled appointments are left out, meaning those whose iscancel is positive. With no
        ' consultant selected, Val yields 0 for consid.
        mQuery = "select appid,patientname,mrno,cell,phone,appdate,apptime,fuori,reminder,remarks,napptimeampm,napptimehr,napptimemn from hmapp where (iscancel is null or iscancel<=0) and consid=" & Val(drname.SelectedValue) & " "
        ' The date is written with the shared sDtQuery format. Rows are sorted by the three time
        ' columns, which are then hidden from view.
        mQuery = mQuery & "and appdate='" & Format(appdate.Value, sDtQuery) & "' order by napptimeampm,napptimehr,napptimemn "
        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)
        FindGrid.DataSource = dtTable.DefaultView
        FindGrid.ReadOnly = True
        FindGrid.SelectionMode = DataGridViewSelectionMode.CellSelect
        With FindGrid
            .Columns("napptimehr").Visible = False
            .Columns("napptimemn").Visible = False
            .Columns("napptimeampm").Visible = False
        End With

        ' Patients counts MRNo over every returned row; booked applies the same count only to rows
        ' whose patientname is not empty.
        tpatients.Text = dtTable.Compute("count(MRNo)", "")
        tvacant.Text = 0
        tbooked.Text = dtTable.Compute("count(MRNo)", "patientname<>''")

        ' Booked counts the rows with a patient, and vacant the rest. For example, 7 rows of which
        ' 5 name a patient give 7 patients, 5 booked and 2 vacant.
        tvacant.Text = Val(tpatients.Text) - Val(tbooked.Text)
        On Error GoTo 0
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub btnGetDetail_Click(sender As Object, e As EventArgs) Handles btnGetDetail.Click
        dayname.Text = Format(appdate.Value, "dddd")
        RefrTemplate()
    End Sub

    Private Sub FindNow_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub FindGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles FindGrid.CellClick
        ' The receipt button is disabled first, so header clicks and rows with a null appid leave
        ' it off.
        btnReceipt.Enabled = False
        If e.RowIndex < 0 Then Exit Sub

        If FindGrid.Rows.Count <= 0 Then
            Exit Sub
        End If

        If IsDBNull(FindGrid.Rows(e.RowIndex).Cells("appid").Value) Then
            Exit Sub
        End If
        Dim dval As Double = 0.0
        dval = Val(FindGrid.Rows(e.RowIndex).Cells("appid").Value)
        ' Stores the id for btnReceipt_Click, which reads it back from this box.
        appid.Text = dval
        btnReceipt.Enabled = True
    End Sub

    Private Sub FindGrid_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles FindGrid.CellContentClick

    End Sub

    Private Sub drname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles drname.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Handles both text and selection changes and only clears the grid without querying, so stale
    ''' rows from the previous consultant are never shown.
    ''' </summary>
    Private Sub drname_TextChanged(sender As Object, e As EventArgs) Handles drname.TextChanged, drname.SelectedIndexChanged
        FindGrid.DataSource = Nothing
        FindGrid.Refresh()
        dayname.Text = Format(appdate.Value, "dddd")
    End Sub

    Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click
        ' Reset to 0 beforehand so that if it is still 0 when the dialog closes, nothing was
        ' picked and the form stays as it was.
        sfindappid = 0
        With New HMFindApp
            .ShowDialog()
        End With
        If sfindappid = 0 Then
            Exit Sub
        Else
            ' The consultant and date come back through shared variables. Setting them may fire
            ' the change handlers, which clear the grid, so RefrTemplate reloads it explicitly.
            drname.Text = sfinddrname
            appdate.Value = sfindappdate
            RefrTemplate()
        End If
    End Sub

    Private Sub btnApp_Click(sender As Object, e As EventArgs) Handles btnApp.Click

        ' The new-appointment dialog gets the consultant id through sconsid and appid 0, and
        ' issaveapp is cleared first. The grid is reloaded whether or not anything was saved.
        sconsid = Val(drname.SelectedValue)
        issaveapp = 0
        With New HMUpdtHMAPPnew
            .appid.Text = 0
            .appdate.Value = appdate.Value
            .drname.Text = drname.Text
            .bdate.Value = Now
            .ShowDialog()
        End With
        RefrTemplate()
    End Sub

    Private Sub FindGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles FindGrid.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub

        If FindGrid.Rows.Count <= 0 Then
            Exit Sub
        End If

        If IsDBNull(FindGrid.Rows(e.RowIndex).Cells("appid").Value) Then
            Exit Sub
        End If

        Dim dval As Double = 0.0
        dval = Val(FindGrid.Rows(e.RowIndex).Cells("appid").Value)
        ' A row whose appid evaluates to 0 opens no editor.
        If dval = 0 Then Exit Sub

        sconsid = Val(drname.SelectedValue)
        issaveapp = 0
        With New HMUpdtHMAPPupd
            .appid.Text = dval
            .appdate.Value = appdate.Value
            .drname.Text = drname.Text
            .bdate.Value = Now
            .ShowDialog()
        End With
        RefrTemplate()
    End Sub

    Private Sub btnReceipt_Click(sender As Object, e As EventArgs) Handles btnReceipt.Click
        ' Empty text and 0 both give Val 0, meaning no row has been clicked. The id is also placed
        ' in sLinkDoc before the receipt document is shown.
        If Val(appid.Text) = 0 Then Exit Sub

        sLinkDoc = appid.Text
        ShowSourceDoc(1, "HMRECC", appid.Text)
    End Sub
End Class
