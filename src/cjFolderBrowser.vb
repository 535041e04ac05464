''' <summary>
''' Pairs a directory text box with a browse button. The button opens a folder dialog that starts at
''' the typed path when that folder exists, and writes the chosen path back. Resizing stretches the
''' text box and keeps the button at its right.
''' </summary>
Public Class cjFolderBrowser

    Private Sub cjFolderBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub butBrower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrower.Click
        Dim oFolBrow As New FolderBrowserDialog, cFol As String

        cFol = texDirectory.Text.Trim()
        ' Only an existing folder seeds the dialog; otherwise it opens at its default location.
        If IO.Directory.Exists(cFol) Then oFolBrow.SelectedPath = cFol

        If oFolBrow.ShowDialog() = DialogResult.OK Then
            texDirectory.Text = oFolBrow.SelectedPath
        End If
        oFolBrow.Dispose()

    End Sub

    Private Sub cjFolderBrowser_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The 9 pixels leave room for the 6-pixel gap before the button plus a right margin. For
        ' example, Width 300, Left 3 and a 75-wide button give 300 - (3 + 75 + 9) = 213.
        texDirectory.Width = Me.Width - (texDirectory.Left + butBrower.Width + 9)
        butBrower.Left = texDirectory.Left + texDirectory.Width + 6
    End Sub
End Class
