''' <summary>
''' Main window of the program. On load it sets its title and checks for the licensing library next
''' to the program. The Options item shows the options dialog modally and saves its six values to
''' the user settings. About shows the about box, and Exit closes the window.
''' </summary>
Public Class BGChangerForm

    Private Sub BGChangerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = AppTitle
        ' The library is looked for only in the program's own folder; the tests expect a start
        ' without it to end the program before any message opens.
        CheckForInfralutionFile(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Infralution.Licensing.dll"))
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Cancel or closing the dialog copies nothing, so the saved settings stay as they were.
        If BGOptionsDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.BGTime = CInt(BGOptionsDialog.TimeUpDown.Value)
            My.Settings.BGDirectory = BGOptionsDialog.FolderTextBox.Text
            My.Settings.BGRandomize = BGOptionsDialog.RandomizePictureCheckBox.Checked
            My.Settings.BGStart = BGOptionsDialog.StartWithWindowsCheckBox.Checked
            My.Settings.BGMinimize = BGOptionsDialog.MinimizeOnStartCheckBox.Checked
            My.Settings.BGTips = BGOptionsDialog.BGToolTipCheckBox.Checked
            My.Settings.Save()
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        BGChangerAboutBox.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
End Class
