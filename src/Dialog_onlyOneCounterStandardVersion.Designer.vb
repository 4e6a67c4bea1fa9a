<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_onlyOneCounterStandardVersion
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim myPanel As System.Windows.Forms.Panel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_onlyOneCounterStandardVersion))
        Me.Label_msg = New System.Windows.Forms.Label
        Me.Btn_OK = New System.Windows.Forms.Button
        Me.LinkLabel_needMoreCounters = New System.Windows.Forms.LinkLabel
        myPanel = New System.Windows.Forms.Panel
        myPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'myPanel
        '
        myPanel.BackColor = System.Drawing.SystemColors.Window
        myPanel.Controls.Add(Me.Label_msg)
        resources.ApplyResources(myPanel, "myPanel")
        myPanel.Name = "myPanel"
        '
        'Label_msg
        '
        resources.ApplyResources(Me.Label_msg, "Label_msg")
        Me.Label_msg.Name = "Label_msg"
        '
        'Btn_OK
        '
        resources.ApplyResources(Me.Btn_OK, "Btn_OK")
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.UseVisualStyleBackColor = True
        '
        'LinkLabel_needMoreCounters
        '
        Me.LinkLabel_needMoreCounters.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.LinkLabel_needMoreCounters, "LinkLabel_needMoreCounters")
        Me.LinkLabel_needMoreCounters.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LinkLabel_needMoreCounters.Name = "LinkLabel_needMoreCounters"
        Me.LinkLabel_needMoreCounters.TabStop = True
        Me.LinkLabel_needMoreCounters.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(189, Byte), Integer))
        '
        'Dialog_onlyOneCounterStandardVersion
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LinkLabel_needMoreCounters)
        Me.Controls.Add(myPanel)
        Me.Controls.Add(Me.Btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_onlyOneCounterStandardVersion"
        myPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Label_msg As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_needMoreCounters As System.Windows.Forms.LinkLabel
End Class
