''' <summary>
''' Options dialog that fills its controls from the saved settings when it opens and reports OK or
''' Cancel to its caller through DialogResult. The dialog itself never writes control values back to
''' the settings.
''' </summary>
Public Class BGOptionsDialog

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub BGOptionsDialog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = String.Format("{0} Options", BGModule.AppTitle)
        Try
            ' A saved time below the spinner's Minimum is raised to that minimum and kept, because
            ' assigning an out-of-range Value to a NumericUpDown throws. A saved time above
            ' Maximum still throws; the empty Catch absorbs it, and the later controls keep their
            ' designer defaults.
            If My.Settings.BGTime < Me.TimeUpDown.Minimum Then
                My.Settings.BGTime = Me.TimeUpDown.Minimum
                Me.TimeUpDown.Value = My.Settings.BGTime
            Else
                Me.TimeUpDown.Value = My.Settings.BGTime
            End If
            Me.FolderTextBox.Text = My.Settings.BGDirectory
            Me.RandomizePictureCheckBox.Checked = My.Settings.BGRandomize
            Me.StartWithWindowsCheckBox.Checked = My.Settings.BGStart
            Me.MinimizeOnStartCheckBox.Checked = My.Settings.BGMinimize
            Me.BGToolTipCheckBox.Checked = My.Settings.BGTips
            ' Persists the raised minimum time. All other settings are only read here.
            My.Settings.Save()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectFolderButton.Click
        Dim aResult As System.Windows.Forms.DialogResult = Me.SelectFolderDialog.ShowDialog()
        ' Only OK copies the chosen path. Cancelling leaves the text box as it was.
        If aResult = Windows.Forms.DialogResult.OK Then
            Me.FolderTextBox.Text = Me.SelectFolderDialog.SelectedPath
        ElseIf aResult = Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub


End Class
