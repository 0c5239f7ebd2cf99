''' <summary>
''' A search box over a read-only grid. With no help name it finds live appointments for the
''' board's Search and hands the pick back in sfindappid, sfinddrname and sfindappdate.
''' HelpShow sets the help name "mrno" to list the live patients and reads the pick from mPicked.
''' </summary>
Public Class HMFindApp
    Friend mHelpName As String = ""
    Friend mHelpCond As String = ""
    Friend mPicked As DataRowView
    Dim mQuery As String

    ''' <summary>
    ''' Enter in the search box searches; Enter on a grid row picks it.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If CType(msg.WParam.ToInt32(), Keys) = Keys.Enter Then
            If Me.ActiveControl Is txtFind Then
                RefrGrid()
                Return True
            ElseIf Me.ActiveControl Is FindGrid AndAlso FindGrid.CurrentRow IsNot Nothing Then
                PickRow(FindGrid.CurrentRow.Index)
                Return True
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub HMFindApp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If mHelpName = "mrno" Then Me.Text = "Patients"
        RefrGrid()
    End Sub

    ''' <summary>
    ''' Lists the live rows whose patient name, MR No. or mobile contain the search text; an empty
    ''' box lists them all.
    ''' </summary>
    Private Sub RefrGrid()
        If mHelpName = "mrno" Then
            mQuery = "select mrno,patientname,cell,phone from hmpatients where (iscancel is null or iscancel<=0) "
            If Len(Trim(mHelpCond)) > 0 Then mQuery = mQuery & "and " & mHelpCond & " "
        Else
            mQuery = "select appid,appdate,apptime,drname,patientname,mrno,cell from hmapp where (iscancel is null or iscancel<=0) "
        End If
        mQuery = mQuery & "and (upper(patientname) like @p0 or cast(mrno as varchar(20)) like @p0 or cell like @p0) "
        mQuery = mQuery & IIf(mHelpName = "mrno", "order by patientname", "order by appdate desc,napptimeampm,napptimehr,napptimemn")
        FindGrid.DataSource = getdata(dsnCompType, dsnCompStr, mQuery, "%" & UCase(Trim(txtFind.Text)) & "%").DefaultView
    End Sub

    Private Sub PickRow(ByVal nRow As Integer)
        If nRow < 0 Then Exit Sub
        mPicked = FindGrid.Rows(nRow).DataBoundItem
        If mHelpName = "" Then
            sfindappid = mPicked("appid")
            sfinddrname = mPicked("drname").ToString
            sfindappdate = mPicked("appdate")
        End If
        Me.Close()
    End Sub

    Private Sub FindGrid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles FindGrid.CellDoubleClick
        PickRow(e.RowIndex)
    End Sub
End Class
