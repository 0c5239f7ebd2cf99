''' <summary>
''' Runs the forms' SQL on the database that the setting names. sType is the ADO.NET provider's
''' invariant name (dsnCompType) and sConn its connection string (dsnCompStr).
''' </summary>
Public Module DBFunctions
    Public dsnCompType As String = ""
    Public dsnCompStr As String = ""

    ''' <summary>
    ''' A command on an open connection. The values after the query are bound as @p0, @p1 ...;
    ''' SQL without them passes through unchanged.
    ''' </summary>
    Private Function OpenCommand(ByVal sType As String, ByVal sConn As String, ByVal sQuery As String, ByVal aValues() As Object) As DbCommand
        Dim oConn As DbConnection = DbProviderFactories.GetFactory(sType).CreateConnection()
        oConn.ConnectionString = sConn
        oConn.Open()
        Dim oCmd As DbCommand = oConn.CreateCommand()
        oCmd.CommandText = sQuery
        For i As Integer = 0 To aValues.Length - 1
            Dim oParam As DbParameter = oCmd.CreateParameter()
            oParam.ParameterName = "@p" & i
            oParam.Value = aValues(i)
            oCmd.Parameters.Add(oParam)
        Next
        Return oCmd
    End Function

    Public Function getdata(ByVal sType As String, ByVal sConn As String, ByVal sQuery As String, ByVal ParamArray aValues() As Object) As DataTable
        Dim dtResult As New DataTable
        Using oCmd As DbCommand = OpenCommand(sType, sConn, sQuery, aValues), oConn As DbConnection = oCmd.Connection
            Dim oAdapter As DbDataAdapter = DbProviderFactories.GetFactory(sType).CreateDataAdapter()
            oAdapter.SelectCommand = oCmd
            oAdapter.Fill(dtResult)
        End Using
        Return dtResult
    End Function

    ''' <summary>The board's grid rows; the same as getdata.</summary>
    Public Function getdataseq(ByVal sType As String, ByVal sConn As String, ByVal sQuery As String) As DataTable
        Return getdata(sType, sConn, sQuery)
    End Function

    ''' <summary>The first cell of the first row, or "" when there is no row or it is NULL.</summary>
    Public Function GetItem(ByVal sType As String, ByVal sConn As String, ByVal sQuery As String) As String
        Using oCmd As DbCommand = OpenCommand(sType, sConn, sQuery, New Object() {}), oConn As DbConnection = oCmd.Connection
            Dim oValue As Object = oCmd.ExecuteScalar()
            If oValue Is Nothing OrElse IsDBNull(oValue) Then Return ""
            Return CStr(oValue)
        End Using
    End Function

    ''' <summary>Runs one statement: "" when it ran, else the error's message.</summary>
    Public Function Exec_SQL(ByVal sType As String, ByVal sConn As String, ByVal sQuery As String) As String
        Try
            Using oCmd As DbCommand = OpenCommand(sType, sConn, sQuery, New Object() {}), oConn As DbConnection = oCmd.Connection
                oCmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Module
