' Keeps the list of data sets in an INI file under the install folder and chooses the current one
' at startup. GetDataConll drives the flow: FromDataConllFile reads the list, or builds and saves
' a one-entry default. DTConllExist checks the chosen folder, and CreateDTConll copies a template
' into it when needed. CurrDataConllSet then publishes the chosen name and path to shared globals
' and drops any open connection, so it must run before the database is used again.
Option Explicit On

Imports dllLihe_cj
Imports dllCommon_cj

Module modDataConll


    ''' <summary>
    ''' The file holds a header line with the choice digit, a space and the current index (e.g. "0
    ''' 1"), then one path~,~name line per data set.
    ''' </summary>
    Private zc_DataConllFile As String = shaDefaultPath & "\DataConllSet.ini"

    Public Function GetDataConll() As Boolean
        If System.IO.File.Exists(zc_DataConllFile) = False Then
            If namEnvironment.DirWriteOk(shaDefaultPath, False) = False Then
                MessageBox.Show("软件安装路径：" & shaDefaultPath & ControlChars.NewLine & ControlChars.NewLine & _
                                "在‘软件安装路径’中包含了Windows系统专用目录，用户不能在该路径中修改和新建文件，" & _
                                "故必须删除本软件后，重新选择其它路径进行安装。" & ControlChars.NewLine & _
                                ControlChars.NewLine, "软件安装路径有误！", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        Dim bResult As Boolean = True
        Dim arrDataConll(0, 1) As String
        Dim nCurrDataConll As Integer
        Dim nDataConllChoice As Integer
        FromDataConllFile(nDataConllChoice, nCurrDataConll, arrDataConll)

        ' Choice 1 skips the folder check. Otherwise, a folder with neither JL.sdf nor JL.mdf
        ' switches the choice to 1 when several data sets exist (this is not saved), or is filled
        ' from the template when it is the only one.
        If nDataConllChoice <> 1 Then
            Dim cDataConllPath As String = arrDataConll(nCurrDataConll, 1)
            If DTConllExist(cDataConllPath) = False Then
                If arrDataConll.GetLength(0) > 1 Then
                    nDataConllChoice = 1
                Else
                    bResult = CreateDTConll(cDataConllPath)
                End If
            End If
        End If

        CurrDataConllSet(nCurrDataConll, arrDataConll)

        Dim afrm As New forStartPW(nCurrDataConll, arrDataConll, 1)
        ' Confirming the start dialog overrides a failed template copy; cancelling it makes the
        ' whole call return False.
        If afrm.ShowDialog() = DialogResult.OK Then
            If bResult = False Then
                bResult = True ' 06-03-02 替换数据集文件后，运行SLWL继续运行
            End If
        Else
            bResult = False
        End If
        afrm.Dispose()
        Return bResult
    End Function

    Public Function SaveDataConll(ByVal cDataConllChoice As String, ByVal nCurrDataConll As Integer, ByVal arrDataConll As Array, _
                                  ByVal nFlag As Integer) As Boolean


        Dim cLine As String = cDataConllChoice & " " & nCurrDataConll.ToString & ControlChars.NewLine
        For i As Integer = 0 To arrDataConll.GetLength(0) - 1
            cLine = cLine + arrDataConll(i, 1) + "~,~" + arrDataConll(i, 0) + ControlChars.NewLine
        Next

        Dim bResult As Boolean = namStrings.StrToFile(cLine, zc_DataConllFile, False)
        ' Only flag 1 applies the saved index at once; the default-entry save passes 2 and leaves
        ' that to the caller.
        If bResult AndAlso nFlag = 1 Then

            CurrDataConllSet(nCurrDataConll, arrDataConll)
        End If
        Return bResult
    End Function

    Public Function DTConllExist(ByVal DataConllPath As String) As Boolean
        Dim bResult As Boolean = False
        Dim cSjsPath As String = DataConllPath & "\JL.sdf"

        If System.IO.File.Exists(cSjsPath) = True Then
            bResult = True
        Else
            Dim cSjmPath As String = DataConllPath & "\JL.mdf"
            If System.IO.File.Exists(cSjmPath) Then
                bResult = True
            End If
        End If

        Return bResult
    End Function

    Public Function CreateDTConll(ByVal DataConllPath As String) As Boolean
        If namEnvironment.DirWriteOk(DataConllPath, True) = False Then Return False
        Try
            ' Model_Path for sql2km gives the install folder plus \model_sql2km, whose
            ' _modDataGroup subfolder is copied without overwriting, so existing target files
            ' raise IOException, reported as False.
            Dim cDataConllPath As String = modGloba2.Model_Path(Enums.SjkTYpe.sql2km) & "\_modDataGroup"
            My.Computer.FileSystem.CopyDirectory(cDataConllPath, DataConllPath, False)
        Catch ex As System.IO.IOException
            Return False
        End Try

        Return True
    End Function

    Public Sub FromDataConllFile(ByRef nDataConllChoice As Integer, ByRef nCurrDataConll As Integer, _
                                 ByRef arrDataConll(,) As String)

        Dim aArr() As String = CType(namArrays.FileToArr(zc_DataConllFile, True), String())

        If aArr Is Nothing = False AndAlso aArr.Length > 0 Then
            Dim cLine As String = aArr(0)
            ' The header's first character is the choice and everything from the third character
            ' is the index, so "1 12" gives choice 1 and index 12.
            nDataConllChoice = CInt(Val(cLine.Substring(0, 1)))
            nCurrDataConll = CInt(Val(cLine.Substring(2)))

            Dim nLen As Integer = aArr.GetLength(0) - 1
            ReDim arrDataConll(nLen - 1, 1)
            For i As Integer = 0 To nLen - 1
                cLine = aArr(i + 1)
                ' LastIndexOf splits at the final separator, so a path containing "~,~" stays
                ' whole and the name is the text after it.
                arrDataConll(i, 0) = cLine.Substring(cLine.LastIndexOf("~,~") + "~,~".Length)
                arrDataConll(i, 1) = cLine.Substring(0, cLine.LastIndexOf("~,~"))
            Next

            ' An index past the last row falls back to the first data set.
            If nCurrDataConll > arrDataConll.GetLength(0) - 1 Then nCurrDataConll = 0

        Else
            Dim cName As String
            Dim cPath As String
            Dim cInstallPath As String = modGloba2.InstallPath()
            Dim cProgPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            nDataConllChoice = 0
            nCurrDataConll = 0
            ' When installed under Program Files, the default data folder is placed outside it;
            ' otherwise DataGroup1 goes beside the program.
            If cProgPath <> "" AndAlso cInstallPath.StartsWith(cProgPath, StringComparison.CurrentCultureIgnoreCase) Then
                cPath = "C:\Lihe_c\DataGroup1"
            Else
                cPath = cInstallPath & "\DataGroup1"
            End If
            cName = "数据集_1"

            Dim dFrm As New forDataConll_1(2, cName, cPath)
            Dim dResult As DialogResult = dFrm.ShowDialog
            If dResult = Windows.Forms.DialogResult.OK Then
                cName = dFrm.CjTextBox1.Text.Trim
                cPath = dFrm.CjFolderBrowser1.texDirectory.Text.Trim
            End If

            ReDim arrDataConll(0, 1)
            arrDataConll(0, 0) = cName
            arrDataConll(0, 1) = cPath

            SaveDataConll("0", 0, arrDataConll, 2)
        End If
    End Sub

    Public Sub CurrDataConllSet(ByVal nCurrDataConll As Integer, ByVal aArr As Array)
        ' The index is clamped to 0 only locally, since it is passed ByVal.
        If nCurrDataConll < 0 OrElse nCurrDataConll > aArr.GetLength(0) - 1 Then
            nCurrDataConll = 0
        End If
        shaDataConllName = CStr(aArr(nCurrDataConll, 0))
        shaDataConllPath = CStr(aArr(nCurrDataConll, 1))
        ' Closing and clearing the shared connection makes the next data access open against the
        ' newly selected path.
        If zo_JLConnObj Is Nothing = False Then
            zo_JLConnObj.Close()
            zo_JLConnObj = Nothing
        End If
    End Sub

End Module
