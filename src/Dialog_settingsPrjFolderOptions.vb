Public Class Dialog_settingsPrjFolderOptions

    Public Enum Result
        Cancel
        Move
        Copy
    End Enum

    Private Sub Dialog_settingsPrjFolderOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        ' Cancel, or closing the dialog in any other way than Move or Copy, leaves this value.
        Form_settings.dialogFolderResult = Result.Cancel
    End Sub

    Private Sub Btn_move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_move.Click
        Form_settings.dialogFolderResult = Result.Move
        Me.Close()
    End Sub

    Private Sub Btn_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_copy.Click
        Form_settings.dialogFolderResult = Result.Copy
        Me.Close()
    End Sub

End Class
