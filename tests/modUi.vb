' Drives the program's windows from a test: modal windows and message boxes that open while an
' action runs are answered in turn, and the message boxes' texts are kept.
Friend Module modUi
    ''' <summary>Runs oAction; each window it opens is handed, in turn, to the next of aAnswers
    ''' (further windows are cancelled). Gives the texts of the message boxes shown.</summary>
    Friend Function Run(ByVal oAction As Action, ByVal ParamArray aAnswers() As Action(Of Form)) As List(Of String)
        Dim aMess As New List(Of String)
        Dim oSeen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim oAnswers As New Queue(Of Action(Of Form))(aAnswers)
        Dim oOld As New HashSet(Of Form)(oSeen)
        Dim oClock As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Using oTimer As New Timer With {.Interval = 50}
            AddHandler oTimer.Tick,
                Sub()
                    For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        ' A window still open after 20 seconds is closed, so that a test fails and
                        ' does not hang.
                        If oClock.ElapsedMilliseconds > 20000 AndAlso Not oOld.Contains(oForm) Then oForm.DialogResult = DialogResult.Cancel
                        If oSeen.Contains(oForm) OrElse Not oForm.Visible Then Continue For
                        oSeen.Add(oForm)
                        Dim oText As Reflection.FieldInfo = oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If oText IsNot Nothing Then aMess.Add(CStr(oText.GetValue(oForm)))
                        Dim oAnswer As Action(Of Form) = If(oAnswers.Count > 0, oAnswers.Dequeue(), Answer(DialogResult.Cancel))
                        oForm.BeginInvoke(
                            Sub()
                                Try
                                    oAnswer(oForm)
                                Catch ex As Exception
                                    aMess.Add("! " & ex.Message)
                                    oForm.DialogResult = DialogResult.Cancel
                                End Try
                            End Sub)
                    Next
                End Sub
            oTimer.Start()
            oAction()
        End Using
        Return aMess
    End Function

    ''' <summary>Closes a window (a message box among them) with oResult.</summary>
    Friend Function Answer(ByVal oResult As DialogResult) As Action(Of Form)
        Return Sub(oForm) oForm.DialogResult = oResult
    End Function

    ''' <summary>Clicks the button named cName on oForm.</summary>
    Friend Sub Click(ByVal oForm As Control, ByVal cName As String)
        CType(oForm.Controls.Find(cName, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Shows oForm without a modal loop and lets it load.</summary>
    Friend Function Shown(Of T As Form)(ByVal oForm As T) As T
        oForm.Show()
        Application.DoEvents()
        Return oForm
    End Function
End Module
