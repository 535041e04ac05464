' Stand-in for the maker's library dllLihe_cj: the database engine. SQL Server Compact runs only
' on Windows, so the .sdf (and .mdf) files are SQLite databases here.
Imports Microsoft.Data.Sqlite

Friend Module modSqlite
    ''' <summary>Opens an existing database file; a missing file fails.</summary>
    Friend Function z_Open(ByVal cFile As String) As SqliteConnection
        Dim oBuilder As New SqliteConnectionStringBuilder With {
            .DataSource = cFile.Replace("\"c, IO.Path.DirectorySeparatorChar),
            .Mode = SqliteOpenMode.ReadWrite}
        Dim oConn As New SqliteConnection(oBuilder.ToString())
        oConn.Open()
        Return oConn
    End Function

    ''' <summary>A command on cSql whose "?" (outside quotes) is bound to cPara, unless cPara is
    ''' Nothing.</summary>
    Friend Function z_Command(ByVal oConn As SqliteConnection, ByVal cSql As String, ByVal cPara As String) As SqliteCommand
        Dim oCmd As SqliteCommand = oConn.CreateCommand()
        If cPara Is Nothing Then
            oCmd.CommandText = cSql
        Else
            Dim oSql As New Text.StringBuilder
            Dim bQuote As Boolean = False
            For Each c As Char In cSql
                If c = "'"c Then bQuote = Not bQuote
                oSql.Append(If(c = "?"c AndAlso Not bQuote, "@p", c))
            Next
            oCmd.CommandText = oSql.ToString()
            oCmd.Parameters.AddWithValue("@p", cPara)
        End If
        Return oCmd
    End Function

    ''' <summary>A table named cTbName with the rows of cSql; cSql "" reads the whole table.</summary>
    Friend Function z_Fill(ByVal oConn As SqliteConnection, ByVal cSql As String, ByVal cTbName As String) As DataTable
        If cSql = "" Then cSql = "Select * From " & cTbName
        Dim oTable As New DataTable(cTbName)
        Using oCmd As SqliteCommand = z_Command(oConn, cSql, Nothing), oReader As SqliteDataReader = oCmd.ExecuteReader()
            For i As Integer = 0 To oReader.FieldCount - 1
                oTable.Columns.Add(oReader.GetName(i), z_ColType(oReader.GetDataTypeName(i)))
            Next
            Dim aVal(oReader.FieldCount - 1) As Object
            While oReader.Read()
                oReader.GetValues(aVal)
                oTable.Rows.Add(aVal)
            End While
        End Using
        oTable.AcceptChanges()
        Return oTable
    End Function

    ''' <summary>The column type for a declared type, as SQL Server Compact gives it.</summary>
    Private Function z_ColType(ByVal cDecl As String) As Type
        Dim c As String = cDecl.ToUpperInvariant()
        If c.Contains("BIT") OrElse c.Contains("BOOL") Then Return GetType(Boolean)
        If c.Contains("BIGINT") Then Return GetType(Long)
        If c.Contains("INT") Then Return GetType(Integer)
        If c.Contains("REAL") OrElse c.Contains("FLOA") OrElse c.Contains("DOUB") Then Return GetType(Double)
        Return GetType(String)
    End Function
End Module

Public Class DatumDea_s
    ''' <summary>A table from the data set file cConnPara through zo_JLConnObj (opened when Nothing);
    ''' Nothing on failure.</summary>
    Public Shared Function GetTable(ByVal cConnPara As String, ByVal cSql As String, ByVal cTbName As String) As DataTable
        Try
            If modGlobal.zo_JLConnObj Is Nothing Then modGlobal.zo_JLConnObj = z_Open(cConnPara)
            Return z_Fill(CType(modGlobal.zo_JLConnObj, SqliteConnection), cSql, cTbName)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
