' Drives the program's windows from a test: the windows and message boxes that the program opens are
' answered in turn (or cancelled when no answer is left), and the message boxes' texts are kept.
Friend Module modUi
    Private zo_Timer As Timer
    Private zn_Thread As Integer
    Private ReadOnly zo_Answers As New Queue(Of Action(Of Form))
    Private ReadOnly za_Mess As New List(Of String)
    ''' <summary>Each window seen, with the time it was seen; Nothing for the test's own windows.</summary>
    Private ReadOnly zo_Seen As New Dictionary(Of Form, Date?)

    ''' <summary>Runs oAction; each window it opens is handed, in turn, to the next of aAnswers.
    ''' Gives the texts of the message boxes shown.</summary>
    Friend Function Run(ByVal oAction As Action, ByVal ParamArray aAnswers() As Action(Of Form)) As List(Of String)
        z_Watch()
        za_Mess.Clear()
        zo_Answers.Clear()
        Array.ForEach(aAnswers, AddressOf zo_Answers.Enqueue)
        oAction()
        Return New List(Of String)(za_Mess)
    End Function

    ''' <summary>Closes a window (a message box among them) with oResult.</summary>
    Friend Function Answer(ByVal oResult As DialogResult) As Action(Of Form)
        Return Sub(oForm) oForm.DialogResult = oResult
    End Function

    ''' <summary>Clicks the button named cName on oForm.</summary>
    Friend Sub Click(ByVal oForm As Control, ByVal cName As String)
        CType(oForm.Controls.Find(cName, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Clicks oButton as a mouse does: the focus moves to it first, so that the box
    ''' left writes its value.</summary>
    Friend Sub ClickFocused(ByVal oButton As Button)
        oButton.Focus()
        Application.DoEvents()
        oButton.PerformClick()
    End Sub

    ''' <summary>Types cText into oBox and leaves it for the next control, so that its bindings
    ''' write the value.</summary>
    Friend Sub Type(ByVal oBox As Control, ByVal cText As String)
        oBox.Focus()
        oBox.Text = cText
        Assert.True(oBox.FindForm().SelectNextControl(oBox, True, True, True, True))
        Application.DoEvents()
    End Sub

    ''' <summary>Shows oForm without a modal loop and lets it load.</summary>
    Friend Function Shown(Of T As Form)(ByVal oForm As T) As T
        z_Watch()
        zo_Seen(oForm) = Nothing
        oForm.Show()
        Application.DoEvents()
        Return oForm
    End Function

    ''' <summary>Starts watching the windows on the test's thread.</summary>
    Private Sub z_Watch()
        If zo_Timer IsNot Nothing AndAlso zn_Thread = Threading.Thread.CurrentThread.ManagedThreadId Then Return
        If zo_Timer IsNot Nothing Then zo_Timer.Dispose()
        zn_Thread = Threading.Thread.CurrentThread.ManagedThreadId
        For Each oForm As Form In Application.OpenForms
            zo_Seen(oForm) = Nothing
        Next
        zo_Timer = New Timer With {.Interval = 50}
        AddHandler zo_Timer.Tick, AddressOf z_Tick
        zo_Timer.Start()
    End Sub

    Private Sub z_Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Dim dSeen As Date? = Nothing
            If zo_Seen.TryGetValue(oForm, dSeen) Then
                ' A window still open after 20 seconds is closed, so that a test fails and does not hang.
                If dSeen.HasValue AndAlso (Date.Now - dSeen.Value).TotalSeconds > 20 Then
                    zo_Seen(oForm) = Date.Now
                    oForm.BeginInvoke(Sub() oForm.DialogResult = DialogResult.Cancel)
                End If
                Continue For
            End If
            If Not oForm.Visible Then Continue For
            zo_Seen(oForm) = Date.Now
            Dim oText As Reflection.FieldInfo = oForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If oText IsNot Nothing Then za_Mess.Add(CStr(oText.GetValue(oForm)))
            Dim oAnswer As Action(Of Form) = If(zo_Answers.Count > 0, zo_Answers.Dequeue(), Answer(DialogResult.Cancel))
            oForm.BeginInvoke(
                Sub()
                    Try
                        oAnswer(oForm)
                    Catch ex As Exception
                        za_Mess.Add("! " & ex.Message)
                        oForm.DialogResult = DialogResult.Cancel
                    End Try
                End Sub)
        Next
    End Sub
End Module
