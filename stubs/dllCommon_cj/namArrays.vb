' Stand-in for the maker's library dllCommon_cj: texts split into arrays.
Public Module namArrays
    ''' <summary>The lines of cFile (without empty ones when bNoEmpty), Nothing when the file is
    ''' missing.</summary>
    Public Function FileToArr(ByVal cFile As String, ByVal bNoEmpty As Boolean) As String()
        If Not IO.File.Exists(cFile) Then Return Nothing
        Return SplitLines(IO.File.ReadAllText(cFile), bNoEmpty)
    End Function

    ''' <summary>The lines of a CrLf-joined list; empty items are dropped unless bKeepEmpty.</summary>
    Public Function StrToArr(ByVal cText As String, ByVal bKeepEmpty As Boolean) As String()
        If cText Is Nothing Then Return Nothing
        Return SplitLines(cText, Not bKeepEmpty)
    End Function

    Private Function SplitLines(ByVal cText As String, ByVal bNoEmpty As Boolean) As String()
        Dim aLines() As String = cText.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        If Not bNoEmpty Then Return aLines
        Return Array.FindAll(aLines, Function(c) c.Trim() <> "")
    End Function
End Module
