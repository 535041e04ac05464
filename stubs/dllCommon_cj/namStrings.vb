' Stand-in for the maker's library dllCommon_cj: string helpers.
Public Module namStrings
    ''' <summary>Writes cText to cFile in UTF-8; True on success.</summary>
    Public Function StrToFile(ByVal cText As String, ByVal cFile As String, ByVal bAppend As Boolean) As Boolean
        Try
            If bAppend Then
                IO.File.AppendAllText(cFile, cText, Text.Encoding.UTF8)
            Else
                IO.File.WriteAllText(cFile, cText, Text.Encoding.UTF8)
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>The part before the first cSep, "" where cSep is absent.</summary>
    Public Function GetFgfLeft(ByVal cText As String, ByVal cSep As String) As String
        Dim n As Integer = cText.IndexOf(cSep)
        Return If(n < 0, "", cText.Substring(0, n))
    End Function

    ''' <summary>The part after the first cSep, "" where cSep is absent.</summary>
    Public Function GetFgfRight(ByVal cText As String, ByVal cSep As String) As String
        Dim n As Integer = cText.IndexOf(cSep)
        Return If(n < 0, "", cText.Substring(n + cSep.Length))
    End Function

    ''' <summary>The part before the last cSep, "" where cSep is absent.</summary>
    Public Function GetLastFgfLeft(ByVal cText As String, ByVal cSep As String) As String
        Dim n As Integer = cText.LastIndexOf(cSep)
        Return If(n < 0, "", cText.Substring(0, n))
    End Function

    ''' <summary>The part after the last cSep, "" where cSep is absent.</summary>
    Public Function GetLastFgfRight(ByVal cText As String, ByVal cSep As String) As String
        Dim n As Integer = cText.LastIndexOf(cSep)
        Return If(n < 0, "", cText.Substring(n + cSep.Length))
    End Function

    ''' <summary>True where a character is double-byte (code above 255).</summary>
    Public Function HasDoubChar(ByVal cText As String) As Boolean
        For Each c As Char In cText
            If AscW(c) > 255 Then Return True
        Next
        Return False
    End Function
End Module
