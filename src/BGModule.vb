' Holds the shared message caption and the license flow. Both license routines build the same path
' under the machine-wide application data folder and ask the encrypted license provider to load a
' license from it with one fixed parameter block. When no license loads, they fall back to an
' evaluation monitor capped at 15 days. LicenseCheckRegistration is the interactive path: it
' offers the install dialog and reports through message boxes. LicenseCheck only writes its result
' into the About box's label and button. CheckForInfralutionFile runs registration only when a
' given file exists and otherwise exits.
Imports Infralution.Licensing
Imports System.IO
Imports System.Environment

Module BGModule
    ''' <summary>
    ''' Read once when the module initializes, then used as the caption of the module's message
    ''' boxes.
    ''' </summary>
    Public AppTitle As String = My.Application.Info.Title

    Sub ApplicationError()
        ' Inside a Catch block, Err holds the caught exception, so the message shows that
        ' exception's description.
        MsgBox("There has been an error: " & Err.Description, vbOKOnly, AppTitle)
    End Sub

    Friend Sub CheckForInfralutionFile(ByVal FileName As String)
        Dim LicenseFile As New IO.FileInfo(FileName)
        ' If the file is missing, the application exits without any license prompt.
        If LicenseFile.Exists Then
            LicenseCheckRegistration()
        Else
            Application.Exit()
        End If
    End Sub

    Public Sub LicenseCheckRegistration()
        ' This is the common application data folder shared by all users, not the user's documents
        ' folder.
        Dim myDocumentsPath As String = GetFolderPath(SpecialFolder.CommonApplicationData)
        Dim licPath As String = myDocumentsPath & "\CYVATRA\BGChanger.lic"

        Dim licProvider As New EncryptedLicenseProvider
        Dim currentLicense As EncryptedLicense
        ' GetLicense returns Nothing when no license is loaded from licPath. LicenseCheck passes
        ' the same parameter block, so both routines read the same license.
        currentLicense = licProvider.GetLicense("<LicenseParameters><RSAKeyValue><Modulus>trqcG+X6QK20fpfVmmnto4QBK9pel/9asaC7To4r+MTLk81fg+pgAOkkXGASQsjeB3RzrpK/0MHrbrXNlsb0M9gS9hT5YFQ2cMgZ4vvNJ9XCT2/rrHPsLDjJh0oBWQtpv8G2D0XlXyKaLwwNiNYRhlaejHXm3/lEghxkFOFn4zk=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue><DesignSignature>SnYq/z+XZ0fGVJbVyPAxouhGW3DU/1XQjWM+j30cbW71A3oAf2U7UQYdhipzOqrKLyL6RredwRjdNCgDhRiJ47a5HAtncNM4XpoSLFizWmMfs30BTyyWrKd1azI+2UREpQ70sQcTJnCefV4LuuK3n+bvVP/k1fAm6NY3hpJ30vU=</DesignSignature><RuntimeSignature>CAIT5ua8pOVXNsbG9Fy3ihpJRzI67zKmip1dbYRqI/sMR7+fTHRU8LhZe8SaPSIlgjfadBeRMjaxz2aUtKl3V1JiFIuf3gcIGNlJ8DEjobSs3oBq+RMngnElAOo2aGJqBhl2vL4h6FQ9IuOugzqwf26lyejZ2RXJsJCtakSK/1M=</RuntimeSignature><KeyStrength>7</KeyStrength></LicenseParameters>", licPath)
        If currentLicense Is Nothing Then
            Dim lif As New LicenseInstallForm
            ' The install dialog can still return Nothing, for example when closed without a key,
            ' and that leads into the evaluation branch below.
            currentLicense = lif.ShowDialog("BG Changer 1.00 Build 34XX", "http://jaltetia.webs.com", licPath)
        End If

        If currentLicense Is Nothing Then
            Dim eval As New EvaluationMonitor("BG Changer")

            ' Day 15 is still allowed and day 16 counts as expired. An invalid evaluation record
            ' counts as expired regardless of the day count.
            If eval.DaysInUse > 15 Or eval.Invalid = True Then
                Select Case (MessageBox.Show("Your evaluation has expired. Would you like to purchase a License Key?", AppTitle, MessageBoxButtons.YesNo))
                    Case Windows.Forms.DialogResult.Yes
                        Process.Start(My.Settings.BGWebsite)
                    Case Windows.Forms.DialogResult.No
                        Windows.Forms.Application.Exit()
                End Select
            Else
                MessageBox.Show(String.Format("You are on day {0} of your 15 day evaluation.", eval.DaysInUse))
            End If
        Else

            ' A key is accepted only when its product info matches this exact string. Accepting it
            ' disables the About box's purchase button.
            If currentLicense.ProductInfo = "BG Changer 1.0.3426" Then
                BGChangerAboutBox.LicenseBtn.Enabled = False
            Else
                ' OK reopens the install dialog, and Cancel exits the application.
                Select Case MsgBox("Invalid License Key. Please enter a valid license key.", MsgBoxStyle.OkCancel, AppTitle)
                    Case MsgBoxResult.Ok
                        Dim lif As New LicenseInstallForm
                        currentLicense = lif.ShowDialog("BG Changer 1.00 Build 34XX", "http://jaltetia.webs.com", licPath)
                    Case MsgBoxResult.Cancel
                        Application.Exit()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same license and evaluation checks without offering the install dialog, showing the
    ''' outcome on the About box instead of in a message.
    ''' </summary>
    Public Sub LicenseCheck()
        Dim myDocumentsPath As String = GetFolderPath(SpecialFolder.CommonApplicationData)
        Dim licPath As String = myDocumentsPath & "\CYVATRA\BGChanger.lic"

        Dim licProvider As New EncryptedLicenseProvider
        Dim currentLicense As EncryptedLicense
        currentLicense = licProvider.GetLicense("<LicenseParameters><RSAKeyValue><Modulus>trqcG+X6QK20fpfVmmnto4QBK9pel/9asaC7To4r+MTLk81fg+pgAOkkXGASQsjeB3RzrpK/0MHrbrXNlsb0M9gS9hT5YFQ2cMgZ4vvNJ9XCT2/rrHPsLDjJh0oBWQtpv8G2D0XlXyKaLwwNiNYRhlaejHXm3/lEghxkFOFn4zk=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue><DesignSignature>SnYq/z+XZ0fGVJbVyPAxouhGW3DU/1XQjWM+j30cbW71A3oAf2U7UQYdhipzOqrKLyL6RredwRjdNCgDhRiJ47a5HAtncNM4XpoSLFizWmMfs30BTyyWrKd1azI+2UREpQ70sQcTJnCefV4LuuK3n+bvVP/k1fAm6NY3hpJ30vU=</DesignSignature><RuntimeSignature>CAIT5ua8pOVXNsbG9Fy3ihpJRzI67zKmip1dbYRqI/sMR7+fTHRU8LhZe8SaPSIlgjfadBeRMjaxz2aUtKl3V1JiFIuf3gcIGNlJ8DEjobSs3oBq+RMngnElAOo2aGJqBhl2vL4h6FQ9IuOugzqwf26lyejZ2RXJsJCtakSK/1M=</RuntimeSignature><KeyStrength>7</KeyStrength></LicenseParameters>", licPath)

        If currentLicense Is Nothing Then
            Dim eval As New EvaluationMonitor("BG Changer")

            If eval.DaysInUse > 15 Or eval.Invalid = True Then
                Select Case (MessageBox.Show("Your evaluation has expired. Would you like to purchase a License Key?", AppTitle, MessageBoxButtons.YesNo))
                    Case Windows.Forms.DialogResult.Yes
                        Process.Start(My.Settings.BGWebsite)
                    Case Windows.Forms.DialogResult.No
                        Windows.Forms.Application.Exit()
                End Select
            Else
                ' For example, DaysInUse of 3 shows "Day 3 of 15" in place of the company name.
                BGChangerAboutBox.LabelCompanyName.Text = String.Format("Day {0} of 15", eval.DaysInUse)
            End If
        Else

            ' A loaded license with different product info leaves the label and button unchanged,
            ' and no prompt is shown here.
            If currentLicense.ProductInfo = "BG Changer 1.0.3426" Then
                BGChangerAboutBox.LicenseBtn.Enabled = False
                BGChangerAboutBox.LabelCompanyName.Text = My.Application.Info.CompanyName

            End If
        End If
    End Sub

End Module
