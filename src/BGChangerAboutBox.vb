' Fills the About dialog from the assembly's application info when it loads, then calls the
' module's LicenseCheck, which can change this form's company label and license button. The OK
' button closes the form. The license button opens the configured website and shows the module's
' error box if that launch throws.
Imports System.IO
Imports Infralution.Licensing

Public NotInheritable Class BGChangerAboutBox

    Private Sub BGChangerAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            ' If no title is set, the assembly name without its extension is used instead.
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}.{1:00} Build {2} Revision {3}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.Version.Revision)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.TextBoxDescription.Text = My.Application.Info.Description
        ' LicenseCheck writes to the default instance of this form, so its changes appear here
        ' only when this form is that default instance.
        LicenseCheck()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub LicenseBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseBtn.Click
        Try
            Process.Start(My.Settings.BGWebsite)
        Catch ex As Exception
            ApplicationError()
        End Try
    End Sub
End Class
