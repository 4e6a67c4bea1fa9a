<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_AboutBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog_AboutBox))
        Me.LabelVersion = New System.Windows.Forms.Label
        Me.LabelLicenceName = New System.Windows.Forms.Label
        Me.LabelCopy = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.BackColor = System.Drawing.Color.Transparent
        Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.LabelVersion.Location = New System.Drawing.Point(185, 141)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(102, 20)
        Me.LabelVersion.TabIndex = 0
        Me.LabelVersion.Text = "LabelVersion"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelLicenceName
        '
        Me.LabelLicenceName.BackColor = System.Drawing.Color.Transparent
        Me.LabelLicenceName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LabelLicenceName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelLicenceName.Location = New System.Drawing.Point(97, 198)
        Me.LabelLicenceName.Name = "LabelLicenceName"
        Me.LabelLicenceName.Size = New System.Drawing.Size(349, 28)
        Me.LabelLicenceName.TabIndex = 1
        Me.LabelLicenceName.Text = "LabelLicenceName"
        Me.LabelLicenceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCopy
        '
        Me.LabelCopy.BackColor = System.Drawing.Color.Transparent
        Me.LabelCopy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.LabelCopy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LabelCopy.Location = New System.Drawing.Point(257, 308)
        Me.LabelCopy.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelCopy.Name = "LabelCopy"
        Me.LabelCopy.Size = New System.Drawing.Size(234, 23)
        Me.LabelCopy.TabIndex = 2
        Me.LabelCopy.Text = "LabelCopy"
        Me.LabelCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Dialog_AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.WorkingTime.My.Resources.Resources.bgForm_2
        Me.ClientSize = New System.Drawing.Size(500, 340)
        Me.Controls.Add(Me.LabelCopy)
        Me.Controls.Add(Me.LabelLicenceName)
        Me.Controls.Add(Me.LabelVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(506, 368)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(506, 368)
        Me.Name = "Dialog_AboutBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form_about"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents LabelLicenceName As System.Windows.Forms.Label
    Private WithEvents LabelVersion As System.Windows.Forms.Label
    Private WithEvents LabelCopy As System.Windows.Forms.Label

End Class
