' Stand-in for the Infralution.Licensing library, which no package registry serves. It holds only
' the members that bgchanger2 calls. It validates no license key and makes none: GetLicense and
' LicenseInstallForm.ShowDialog always refuse. EvaluationMonitor keeps the real trial record.

Public Class EncryptedLicense
    Public ProductInfo As String
End Class

Public Class EncryptedLicenseProvider
    ''' <summary>No key is ever accepted, so no license is returned.</summary>
    Public Function GetLicense(ByVal parameters As String, ByVal licenseFile As String) As EncryptedLicense
        Return Nothing
    End Function
End Class

Public Class LicenseInstallForm
    ''' <summary>No key can be installed, so no license is returned.</summary>
    Public Function ShowDialog(ByVal productName As String, ByVal url As String, ByVal licenseFile As String) As EncryptedLicense
        Return Nothing
    End Function
End Class

''' <summary>
''' Records the first day a product was used, in a file under the user's application data folder.
''' </summary>
Public Class EvaluationMonitor
    Private _daysInUse As Integer
    Private _invalid As Boolean

    Public Sub New(ByVal productId As String)
        Dim recordFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvaluationMonitor", productId & ".txt")
        Try
            If Not File.Exists(recordFile) Then
                Directory.CreateDirectory(Path.GetDirectoryName(recordFile))
                File.WriteAllText(recordFile, Date.Today.ToString("yyyy-MM-dd"))
            End If
            Dim firstDay As Date = Date.ParseExact(File.ReadAllText(recordFile).Trim(), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            _daysInUse = (Date.Today - firstDay).Days + 1
            _invalid = firstDay > Date.Today
        Catch ex As Exception
            _invalid = True
        End Try
    End Sub

    ''' <summary>Days since the first use, the first day being day 1.</summary>
    Public ReadOnly Property DaysInUse() As Integer
        Get
            Return _daysInUse
        End Get
    End Property

    ''' <summary>True when the record can't be read or lies in the future.</summary>
    Public ReadOnly Property Invalid() As Boolean
        Get
            Return _invalid
        End Get
    End Property
End Class
