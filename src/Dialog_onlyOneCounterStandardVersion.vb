' Shows a notice dialog titled with the application name. On load it gives its message and link
' the system message-box font. Clicking the link opens the address from the settings, and OK
' closes the dialog.
Imports System.Windows.Forms

Public Class Dialog_onlyOneCounterStandardVersion

    Private Sub Dialog_1counterOnlyForStandardVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = My.Application.Info.Title

        Dim dialogsFont As Font = SystemFonts.MessageBoxFont
        Me.Label_msg.Font = dialogsFont
        Me.LinkLabel_needMoreCounters.Font = dialogsFont

    End Sub

    Private Sub LinkLabel_needMoreCounters_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_needMoreCounters.LinkClicked
        Process.Start(My.Settings.myURL)
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        Me.Close()
    End Sub


End Class
