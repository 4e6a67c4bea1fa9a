Imports System.Windows.Forms

Public Class Dialog_AboutBox

    Private Sub Form_about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim msg1 As String = Nothing
        Dim msg2 As String = Nothing
        Select Case My.Settings.userLang.TwoLetterISOLanguageName
            Case "fr"
                msg1 = "À propos de "
                msg2 = "Licence d'utilisation accordée à "
            Case Else
                msg1 = "About "
                msg2 = "User license granted to "
        End Select
        Me.Text = msg1 + My.Application.Info.Title

        Me.LabelVersion.Text = "Version " + My.Application.Info.Version.ToString

        Try
            Dim myKey As Microsoft.Win32.RegistryKey
            myKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Belsaro\" + My.Application.Info.Title, False)
            ' A missing key makes OpenSubKey return Nothing, so GetValue throws and the catch
            ' shows the fallback text without the prefix.
            Dim userStr As String = myKey.GetValue("User", "ILLEGAL COPY")
            myKey.Close()

            LabelLicenceName.Text = msg2 + userStr
        Catch
            LabelLicenceName.Text = "ILLEGAL COPY"
        End Try

        LabelCopy.Text = My.Application.Info.Copyright

    End Sub
End Class
