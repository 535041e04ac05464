' Data sets at start: first start, start password, data set settings, and the rules they rest on.
Public Class DataSetTests
    ''' <summary>
    ''' Path of the data set list file in the default folder. The constructor deletes it, so every
    ''' test starts with no list.
    ''' </summary>
    Private ReadOnly zc_Ini As String = IO.Path.Combine(modGlobal.shaDefaultPath, "DataConllSet.ini")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It removes the
    ''' list file and clears the shared password, so one test's sign-in does not carry into the
    ''' next.
    ''' </summary>
    Public Sub New()
        IO.File.Delete(zc_Ini)
        claPubuni2.PassWord = ""
    End Sub

    ''' <summary>A data set made from the template in a new folder.</summary>
    Private Function NewDataSet(Optional ByVal cPassWord As String = "") As String
        Dim cFolder As String = IO.Path.Combine(NewFolder(), "集")
        Assert.True(modDataConll.CreateDTConll(cFolder))
        claPubuni2.PutPassWord(cPassWord, cFolder)
        Return cFolder
    End Function

    ''' <summary>Answers the data set dialog (forDataConll_1) with a name and a folder.</summary>
    Private Function NameAndFolder(ByVal cName As String, ByVal cFolder As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, forDataConll_1).CjTextBox1.Text = cName
                   CType(f, forDataConll_1).CjFolderBrowser1.texDirectory.Text = cFolder
                   Click(f, "butConfirm")
               End Sub
    End Function

    ''' <summary>
    ''' The first line of the list file holds two numbers separated by a space. Each later line
    ''' holds a folder and a name joined by "~,~", folder first.
    ''' </summary>
    Private Function IniLines() As String()
        Return IO.File.ReadAllLines(zc_Ini)
    End Function

    ''' <summary>
    ''' The first start shows the data set dialog, a message box for the refused name, and then a
    ''' further dialog that is confirmed. Run gets one handler for each, in that order.
    ''' </summary>
    <Fact>
    Public Sub FirstStartProposesAFolderRefusesAnEmptyNameAndCreatesTheDataSet()
        Dim cFolder As String = IO.Path.Combine(NewFolder(), "集1")
        Dim cProposed As String = Nothing, bResult As Boolean
        Dim aMess As List(Of String) = Run(
            Sub() bResult = modDataConll.GetDataConll(),
            Sub(f)
                Dim oNew As forDataConll_1 = CType(f, forDataConll_1)
                cProposed = oNew.CjFolderBrowser1.texDirectory.Text
                ' A name of a single space counts as empty. The first confirm is refused with one
                ' message and the dialog stays open for the second try.
                oNew.CjTextBox1.Text = " "
                Click(oNew, "butConfirm")
                oNew.CjTextBox1.Text = "集一"
                oNew.CjFolderBrowser1.texDirectory.Text = cFolder
                Click(oNew, "butConfirm")
            End Sub,
            Answer(DialogResult.OK),
            Sub(f) Click(f, "butConfirm"))
        Assert.True(bResult)
        ' The folder proposed at first start is DataGroup1 under the default path.
        Assert.Equal(modGlobal.shaDefaultPath & "\DataGroup1", cProposed)
        Assert.Equal({"‘数据集名称’或‘数据集路径’不能为空值！"}, aMess)
        ' After creation the list holds the one new entry, with "0 0" on its first line.
        Assert.Equal({"0 0", cFolder & "~,~集一"}, IniLines())
        Assert.True(IO.File.Exists(IO.Path.Combine(cFolder, "JL.sdf")) AndAlso IO.File.Exists(IO.Path.Combine(cFolder, "Pubuni2.xml")))
        Assert.Equal(cFolder, modGlobal.shaDataConllPath)
        ' The new set is also loaded at once: its current path is set and its wj8 view can be
        ' read.
        Assert.NotNull(claDatumBusi.GetJlView("wj8", ""))
    End Sub

    <Fact>
    Public Sub StartPasswordRefusesAWrongOneTakesTheRightOneAndReloadsForAnotherDataSet()
        ' cA is a data set with password k1; cB is a folder that holds no data set yet.
        Dim cA As String = NewDataSet("k1"), cB As String = IO.Path.Combine(NewFolder(), "空")
        ' Each row here is {name, folder}, the reverse of the order used in the list file.
        Dim aSets(,) As String = {{"甲", cA}, {"乙", cB}}
        Using oForm As forStartPW = Shown(New forStartPW(0, aSets, 1))
            oForm.texMm.Text = "k2"
            Click(oForm, "butConfirm")
            ' A wrong password leaves the form open and marks the password box with an error,
            ' instead of showing a message box.
            Assert.Equal("密码有误!", oForm.ErrorProvider1.GetError(oForm.texMm))
            oForm.texMm.Text = "k1"
            Click(oForm, "butConfirm")
            Assert.Equal(DialogResult.OK, oForm.DialogResult)
        End Using
        Using oForm As forStartPW = Shown(New forStartPW(0, aSets, 1))
            ' The second entry's folder holds no data set, so confirm asks whether to create one.
            ' Answering Yes creates it, saves the list and makes cB the current path.
            oForm.combSjj.SelectedIndex = 1
            Dim aMess As List(Of String) = Run(Sub() Click(oForm, "butConfirm"), Answer(DialogResult.Yes))
            Assert.Contains("是否新建数据集？", aMess.Single())
            Assert.Equal(DialogResult.OK, oForm.DialogResult)
        End Using
        Assert.True(modDataConll.DTConllExist(cB))
        Assert.Equal({"1 1", cA & "~,~甲", cB & "~,~乙"}, IniLines())
        Assert.Equal(cB, modGlobal.shaDataConllPath)
    End Sub

    <Fact>
    Public Sub TheFifthWrongPasswordCloses()
        ' The fifth click reuses the text "x4". The first four wrong tries leave the form visible;
        ' the fifth hides it without an OK result.
        Using oForm As forStartPW = Shown(New forStartPW(0, {{"甲", NewDataSet("k1")}}, 1))
            For i As Integer = 1 To 4
                oForm.texMm.Text = "x" & i
                Click(oForm, "butConfirm")
                Assert.True(oForm.Visible)
            Next
            Click(oForm, "butConfirm")
            Assert.False(oForm.Visible)
            Assert.NotEqual(DialogResult.OK, oForm.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub WrongPasswordsCountOnAfterTheDataSetIsSwitched()
        Using oForm As forStartPW = Shown(New forStartPW(0, {{"甲", NewDataSet("k1")}, {"乙", NewDataSet("k2")}}, 1))
            For i As Integer = 1 To 5
                ' i Mod 2 selects entries 1, 0, 1, 0, 1, so the five wrong tries alternate between
                ' the two sets. The form still closes after the fifth, so switching sets does not
                ' reset the count.
                oForm.combSjj.SelectedIndex = i Mod 2
                oForm.texMm.Text = "x" & i
                Click(oForm, "butConfirm")
            Next
            Assert.False(oForm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsEditAddAndDeleteDataSetsAndSaveTheList()
        ' cD is an existing data set that 乙 is pointed to by the edit. cC does not exist yet and
        ' is created by butCreate.
        Dim cA As String = NewDataSet(), cB As String = NewDataSet(), cD As String = NewDataSet()
        Dim cC As String = IO.Path.Combine(NewFolder(), "丙")
        Using oForm As forDataConll = Shown(New forDataConll({{"甲", cA}, {"乙", cB}}, 0, 1))
            ' The edit renames 乙 to 乙二 on cD. The create adds 丙 on cC and selects it as entry 2.
            Run(Sub() Click(oForm, "butEdit"),
                NameAndFolder("乙二", cD))
            Run(Sub() Click(oForm, "butCreate"),
                NameAndFolder("丙", cC))
            Assert.Equal({"甲", "乙二", "丙"}, oForm.combSjj.Items.Cast(Of String)().ToArray())
            Assert.Equal(2, oForm.combSjj.SelectedIndex)
            ' The first delete takes the dialog's default choice and removes 丙 from the list.
            Run(Sub() Click(oForm, "butDelete"), Sub(f) Click(f, "butConfirm"))
            oForm.combSjj.SelectedIndex = 1
            Dim aMess As List(Of String) = Run(Sub() Click(oForm, "butDelete"),
                Sub(f)
                    ' Radio_1 makes the delete also remove the folder. The message naming cD is
                    ' answered Yes, so cD goes, while cB, which 乙 used before the edit, stays.
                    CType(f.Controls.Find("Radio_1", True)(0), RadioButton).Checked = True
                    Click(f, "butConfirm")
                End Sub,
                Answer(DialogResult.Yes))
            Assert.Contains(cD, aMess.Single())
            Assert.False(IO.Directory.Exists(cD))
            Assert.True(IO.Directory.Exists(cB))
            ' The list file already holds each change, so closing with Cancel leaves 甲 as its only
            ' entry.
            Click(oForm, "butCancel")
        End Using
        Assert.Equal({"1 0", cA & "~,~甲"}, IniLines())
    End Sub

    <Fact>
    Public Sub DeletingTheAdmittedDataSetAsksForThePasswordOfTheOneThatTakesItsPlace()
        ' 甲 has no password and is the admitted set; 乙 has password k1.
        Dim aSets(,) As String = {{"甲", NewDataSet()}, {"乙", NewDataSet("k1")}}
        Using oForm As forDataConll = Shown(New forDataConll(aSets, 0, 0))
            Dim cAsked As String = Nothing
            ' Deleting the admitted 甲 opens the password form for 乙, which takes its place.
            ' Cancelling that form leaves no data set selected.
            Run(Sub() Click(oForm, "butDelete"),
                Sub(f) Click(f, "butConfirm"),
                Sub(f)
                    cAsked = CType(f, forStartPW).combSjj.Text
                    f.DialogResult = DialogResult.Cancel
                End Sub)
            Assert.Equal("乙", cAsked)
            Assert.Equal(-1, oForm.combSjj.SelectedIndex)
            ' With no set selected, Edit and Change Password each show the same refusal, answered
            ' OK.
            Assert.Equal({"没有选择‘数据集’！", "没有选择‘数据集’！"},
                         Run(Sub()
                                 Click(oForm, "butEdit")
                                 Click(oForm, "butModiMm")
                             End Sub, Answer(DialogResult.OK), Answer(DialogResult.OK)))
        End Using
    End Sub

    <Fact>
    Public Sub SettingsChangeAPasswordAndTheAutomaticChoiceFollowsIt()
        Dim cA As String = NewDataSet(), cB As String = NewDataSet("k1")
        Using oForm As forDataConll = Shown(New forDataConll({{"甲", cA}, {"乙", cB}}, 0, 0))
            ' The automatic-choice box is enabled while 甲, which has no password, is selected.
            Assert.True(oForm.checSeleSjj.Enabled)
            ' Selecting 乙 asks for its password k1. Once it is admitted, the automatic-choice box
            ' is disabled.
            Run(Sub() oForm.combSjj.SelectedIndex = 1,
                Sub(f)
                    CType(f, forStartPW).texMm.Text = "k1"
                    Click(f, "butConfirm")
                End Sub)
            Assert.Equal(1, oForm.combSjj.SelectedIndex)
            Assert.False(oForm.checSeleSjj.Enabled)
            Run(Sub() Click(oForm, "butModiMm"),
                Sub(f)
                    Dim oPw As forPassWord = CType(f, forPassWord)
                    ' The old password must be given. The new one is stored encrypted in
                    ' Pubuni2.xml, so the file does not contain it as plain text.
                    oPw.texOldPWord.Text = "k1"
                    oPw.texPassWord.Text = "新的2"
                    Click(oPw, "butConfirm")
                End Sub)
            Assert.Equal("新的2", claPubuni2.GetPassWord(cB))
            Assert.DoesNotContain("新的2", IO.File.ReadAllText(IO.Path.Combine(cB, "Pubuni2.xml")))
            Click(oForm, "butCancel")
        End Using
        Assert.Equal("1 1", IniLines()(0))
    End Sub

    <Fact>
    Public Sub TheListIsReadFromTheFileAndAnIndexPastItFallsBackToTheFirst()
        ' The first line gives choice 0 and current index 5, and the blank line is skipped.
        ' "C:\b~,~c~,~集乙" splits at its last separator into folder "C:\b~,~c" and name "集乙". With
        ' only two entries, index 5 falls back to 0.
        IO.File.WriteAllText(zc_Ini, "0 5" & vbCrLf & "/a/甲~,~集甲" & vbCrLf & vbCrLf & "C:\b~,~c~,~集乙" & vbCrLf)
        Dim nChoice, nCurr As Integer, aSets(,) As String = Nothing
        modDataConll.FromDataConllFile(nChoice, nCurr, aSets)
        Assert.Equal(0, nChoice)
        Assert.Equal(0, nCurr)
        Assert.Equal(New String(,) {{"集甲", "/a/甲"}, {"集乙", "C:\b~,~c"}}, aSets)
    End Sub

    <Fact>
    Public Sub AFolderIsADataSetWithJLsdfOrJLmdfAndNoneIsCreatedOverOne()
        Dim cFolder As String = NewFolder()
        Assert.False(modDataConll.DTConllExist(cFolder))
        ' An empty JL.mdf file is enough for the folder to count as a data set.
        IO.File.WriteAllText(IO.Path.Combine(cFolder, "JL.mdf"), "")
        Assert.True(modDataConll.DTConllExist(cFolder))
        Dim cSet As String = NewDataSet("k1")
        ' Creating over an existing set is refused, and its password k1 stays in place.
        Assert.False(modDataConll.CreateDTConll(cSet))
        Assert.Equal("k1", claPubuni2.GetPassWord(cSet))
    End Sub

    <Fact>
    Public Sub APasswordGoesEncryptedIntoPubuni2AndComesBackAndAnEmptyOneStaysEmpty()
        Dim cSet As String = NewDataSet("密码 1")
        Assert.Equal("密码 1", claPubuni2.GetPassWord(cSet))
        ' Neither the whole password nor its "密码" part appears in the file.
        Assert.DoesNotContain("密码", IO.File.ReadAllText(IO.Path.Combine(cSet, "Pubuni2.xml")))
        claPubuni2.PutPassWord("", cSet)
        Assert.Equal("", claPubuni2.GetPassWord(cSet))
        ' Storing "" reads back as "", and a fresh folder also gives "".
        Assert.Equal("", claPubuni2.GetPassWord(NewFolder()))
    End Sub
End Class
