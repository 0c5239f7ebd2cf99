''' <summary>The doctors list, kept in hmconsultants by the hospital's other modules.</summary>
Public Module HMWebAPIs
    ''' <summary>consid and consname ordered by name; consid 0 and an empty sCond mean all.</summary>
    Public Function hmconsultants_getdata(ByVal nConsId As Integer, ByVal sCond As String) As DataTable
        Dim sQuery As String = "select consid,consname from hmconsultants where (@p0=0 or consid=@p0)"
        If Len(Trim(sCond)) > 0 Then sQuery = sQuery & " and " & sCond
        Return getdata(dsnCompType, dsnCompStr, sQuery & " order by consname", nConsId)
    End Function
End Module
