Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_groupsColor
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
        Me.components = New System.ComponentModel.Container()
        Dim PB_blue As System.Windows.Forms.PictureBox
        Dim PB_green As System.Windows.Forms.PictureBox
        Dim PB_red As System.Windows.Forms.PictureBox
        Dim Label_T As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_groupsColor))
        Me.Btn_close = New System.Windows.Forms.Button()
        Me.TrackBar_selectZone = New System.Windows.Forms.TrackBar()
        Me.TB_green = New System.Windows.Forms.TextBox()
        Me.TB_blue = New System.Windows.Forms.TextBox()
        Me.TB_red = New System.Windows.Forms.TextBox()
        Me.TrackBarBlue = New System.Windows.Forms.TrackBar()
        Me.TrackBarGreen = New System.Windows.Forms.TrackBar()
        Me.TrackBarRed = New System.Windows.Forms.TrackBar()
        Me.Btn_saveGroup = New System.Windows.Forms.Button()
        Me.GrpB_selectZone = New System.Windows.Forms.GroupBox()
        Me.PicB_colorPage = New System.Windows.Forms.PictureBox()
        Me.PicB_colorHeaderFooter = New System.Windows.Forms.PictureBox()
        Me.PicB_colorBackground = New System.Windows.Forms.PictureBox()
        Me.PicB_colorText = New System.Windows.Forms.PictureBox()
        Me.GrpB_RGB = New System.Windows.Forms.GroupBox()
        Me.Btn_deleteSave = New System.Windows.Forms.Button()
        Me.Btn_preview = New System.Windows.Forms.Button()
        Me.Btn_next = New System.Windows.Forms.Button()
        Me.Ttip_history = New System.Windows.Forms.ToolTip(Me.components)
        Me.template_background_Panel = New System.Windows.Forms.Panel()
        Me.template_pageBg_Panel = New System.Windows.Forms.Panel()
        Me.template_comment_Label = New System.Windows.Forms.Label()
        Me.template_pageText_Label = New System.Windows.Forms.Label()
        Me.template_footer_Label = New System.Windows.Forms.Label()
        Me.template_header_Label = New System.Windows.Forms.Label()
        Me.Btn_userGroupsColors = New System.Windows.Forms.Button()
        PB_blue = New System.Windows.Forms.PictureBox()
        PB_green = New System.Windows.Forms.PictureBox()
        PB_red = New System.Windows.Forms.PictureBox()
        Label_T = New System.Windows.Forms.Label()
        CType(PB_blue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PB_green, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PB_red, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_selectZone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarBlue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpB_selectZone.SuspendLayout()
        CType(Me.PicB_colorPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicB_colorHeaderFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicB_colorBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicB_colorText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpB_RGB.SuspendLayout()
        Me.template_background_Panel.SuspendLayout()
        Me.template_pageBg_Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PB_blue
        '
        resources.ApplyResources(PB_blue, "PB_blue")
        PB_blue.BackColor = System.Drawing.Color.Blue
        PB_blue.Name = "PB_blue"
        PB_blue.TabStop = False
        Me.Ttip_history.SetToolTip(PB_blue, resources.GetString("PB_blue.ToolTip"))
        '
        'PB_green
        '
        resources.ApplyResources(PB_green, "PB_green")
        PB_green.BackColor = System.Drawing.Color.Green
        PB_green.Name = "PB_green"
        PB_green.TabStop = False
        Me.Ttip_history.SetToolTip(PB_green, resources.GetString("PB_green.ToolTip"))
        '
        'PB_red
        '
        resources.ApplyResources(PB_red, "PB_red")
        PB_red.BackColor = System.Drawing.Color.Red
        PB_red.Name = "PB_red"
        PB_red.TabStop = False
        Me.Ttip_history.SetToolTip(PB_red, resources.GetString("PB_red.ToolTip"))
        '
        'Label_T
        '
        resources.ApplyResources(Label_T, "Label_T")
        Label_T.Name = "Label_T"
        Me.Ttip_history.SetToolTip(Label_T, resources.GetString("Label_T.ToolTip"))
        '
        'Btn_close
        '
        resources.ApplyResources(Me.Btn_close, "Btn_close")
        Me.Btn_close.Name = "Btn_close"
        Me.Ttip_history.SetToolTip(Me.Btn_close, resources.GetString("Btn_close.ToolTip"))
        Me.Btn_close.UseVisualStyleBackColor = True
        '
        'TrackBar_selectZone
        '
        resources.ApplyResources(Me.TrackBar_selectZone, "TrackBar_selectZone")
        Me.TrackBar_selectZone.LargeChange = 1
        Me.TrackBar_selectZone.Maximum = 3
        Me.TrackBar_selectZone.Name = "TrackBar_selectZone"
        Me.TrackBar_selectZone.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.Ttip_history.SetToolTip(Me.TrackBar_selectZone, resources.GetString("TrackBar_selectZone.ToolTip"))
        '
        'TB_green
        '
        resources.ApplyResources(Me.TB_green, "TB_green")
        Me.TB_green.Name = "TB_green"
        Me.Ttip_history.SetToolTip(Me.TB_green, resources.GetString("TB_green.ToolTip"))
        '
        'TB_blue
        '
        resources.ApplyResources(Me.TB_blue, "TB_blue")
        Me.TB_blue.Name = "TB_blue"
        Me.Ttip_history.SetToolTip(Me.TB_blue, resources.GetString("TB_blue.ToolTip"))
        '
        'TB_red
        '
        resources.ApplyResources(Me.TB_red, "TB_red")
        Me.TB_red.Name = "TB_red"
        Me.Ttip_history.SetToolTip(Me.TB_red, resources.GetString("TB_red.ToolTip"))
        '
        'TrackBarBlue
        '
        resources.ApplyResources(Me.TrackBarBlue, "TrackBarBlue")
        Me.TrackBarBlue.LargeChange = 1
        Me.TrackBarBlue.Maximum = 255
        Me.TrackBarBlue.Name = "TrackBarBlue"
        Me.TrackBarBlue.TickFrequency = 15
        Me.TrackBarBlue.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.Ttip_history.SetToolTip(Me.TrackBarBlue, resources.GetString("TrackBarBlue.ToolTip"))
        Me.TrackBarBlue.Value = 127
        '
        'TrackBarGreen
        '
        resources.ApplyResources(Me.TrackBarGreen, "TrackBarGreen")
        Me.TrackBarGreen.LargeChange = 1
        Me.TrackBarGreen.Maximum = 255
        Me.TrackBarGreen.Name = "TrackBarGreen"
        Me.TrackBarGreen.TickFrequency = 15
        Me.TrackBarGreen.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.Ttip_history.SetToolTip(Me.TrackBarGreen, resources.GetString("TrackBarGreen.ToolTip"))
        Me.TrackBarGreen.Value = 127
        '
        'TrackBarRed
        '
        resources.ApplyResources(Me.TrackBarRed, "TrackBarRed")
        Me.TrackBarRed.LargeChange = 1
        Me.TrackBarRed.Maximum = 255
        Me.TrackBarRed.Name = "TrackBarRed"
        Me.TrackBarRed.TickFrequency = 15
        Me.TrackBarRed.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.Ttip_history.SetToolTip(Me.TrackBarRed, resources.GetString("TrackBarRed.ToolTip"))
        Me.TrackBarRed.Value = 127
        '
        'Btn_saveGroup
        '
        resources.ApplyResources(Me.Btn_saveGroup, "Btn_saveGroup")
        Me.Btn_saveGroup.Name = "Btn_saveGroup"
        Me.Ttip_history.SetToolTip(Me.Btn_saveGroup, resources.GetString("Btn_saveGroup.ToolTip"))
        Me.Btn_saveGroup.UseVisualStyleBackColor = True
        '
        'GrpB_selectZone
        '
        resources.ApplyResources(Me.GrpB_selectZone, "GrpB_selectZone")
        Me.GrpB_selectZone.Controls.Add(Me.PicB_colorPage)
        Me.GrpB_selectZone.Controls.Add(Me.PicB_colorHeaderFooter)
        Me.GrpB_selectZone.Controls.Add(Me.PicB_colorBackground)
        Me.GrpB_selectZone.Controls.Add(Label_T)
        Me.GrpB_selectZone.Controls.Add(Me.PicB_colorText)
        Me.GrpB_selectZone.Controls.Add(Me.TrackBar_selectZone)
        Me.GrpB_selectZone.Name = "GrpB_selectZone"
        Me.GrpB_selectZone.TabStop = False
        Me.Ttip_history.SetToolTip(Me.GrpB_selectZone, resources.GetString("GrpB_selectZone.ToolTip"))
        '
        'PicB_colorPage
        '
        resources.ApplyResources(Me.PicB_colorPage, "PicB_colorPage")
        Me.PicB_colorPage.BackColor = System.Drawing.Color.White
        Me.PicB_colorPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicB_colorPage.Name = "PicB_colorPage"
        Me.PicB_colorPage.TabStop = False
        Me.Ttip_history.SetToolTip(Me.PicB_colorPage, resources.GetString("PicB_colorPage.ToolTip"))
        '
        'PicB_colorHeaderFooter
        '
        resources.ApplyResources(Me.PicB_colorHeaderFooter, "PicB_colorHeaderFooter")
        Me.PicB_colorHeaderFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.PicB_colorHeaderFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicB_colorHeaderFooter.Name = "PicB_colorHeaderFooter"
        Me.PicB_colorHeaderFooter.TabStop = False
        Me.Ttip_history.SetToolTip(Me.PicB_colorHeaderFooter, resources.GetString("PicB_colorHeaderFooter.ToolTip"))
        '
        'PicB_colorBackground
        '
        resources.ApplyResources(Me.PicB_colorBackground, "PicB_colorBackground")
        Me.PicB_colorBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.PicB_colorBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicB_colorBackground.Name = "PicB_colorBackground"
        Me.PicB_colorBackground.TabStop = False
        Me.Ttip_history.SetToolTip(Me.PicB_colorBackground, resources.GetString("PicB_colorBackground.ToolTip"))
        '
        'PicB_colorText
        '
        resources.ApplyResources(Me.PicB_colorText, "PicB_colorText")
        Me.PicB_colorText.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.PicB_colorText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicB_colorText.Name = "PicB_colorText"
        Me.PicB_colorText.TabStop = False
        Me.Ttip_history.SetToolTip(Me.PicB_colorText, resources.GetString("PicB_colorText.ToolTip"))
        '
        'GrpB_RGB
        '
        resources.ApplyResources(Me.GrpB_RGB, "GrpB_RGB")
        Me.GrpB_RGB.Controls.Add(Me.TrackBarGreen)
        Me.GrpB_RGB.Controls.Add(Me.TrackBarRed)
        Me.GrpB_RGB.Controls.Add(PB_blue)
        Me.GrpB_RGB.Controls.Add(PB_green)
        Me.GrpB_RGB.Controls.Add(Me.TrackBarBlue)
        Me.GrpB_RGB.Controls.Add(PB_red)
        Me.GrpB_RGB.Controls.Add(Me.TB_green)
        Me.GrpB_RGB.Controls.Add(Me.TB_red)
        Me.GrpB_RGB.Controls.Add(Me.TB_blue)
        Me.GrpB_RGB.Name = "GrpB_RGB"
        Me.GrpB_RGB.TabStop = False
        Me.Ttip_history.SetToolTip(Me.GrpB_RGB, resources.GetString("GrpB_RGB.ToolTip"))
        '
        'Btn_deleteSave
        '
        resources.ApplyResources(Me.Btn_deleteSave, "Btn_deleteSave")
        Me.Btn_deleteSave.Name = "Btn_deleteSave"
        Me.Ttip_history.SetToolTip(Me.Btn_deleteSave, resources.GetString("Btn_deleteSave.ToolTip"))
        Me.Btn_deleteSave.UseVisualStyleBackColor = True
        '
        'Btn_preview
        '
        resources.ApplyResources(Me.Btn_preview, "Btn_preview")
        Me.Btn_preview.Name = "Btn_preview"
        Me.Ttip_history.SetToolTip(Me.Btn_preview, resources.GetString("Btn_preview.ToolTip"))
        Me.Btn_preview.UseVisualStyleBackColor = True
        '
        'Btn_next
        '
        resources.ApplyResources(Me.Btn_next, "Btn_next")
        Me.Btn_next.Name = "Btn_next"
        Me.Ttip_history.SetToolTip(Me.Btn_next, resources.GetString("Btn_next.ToolTip"))
        Me.Btn_next.UseVisualStyleBackColor = True
        '
        'template_background_Panel
        '
        resources.ApplyResources(Me.template_background_Panel, "template_background_Panel")
        Me.template_background_Panel.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.template_background_Panel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.template_background_Panel.Controls.Add(Me.template_pageBg_Panel)
        Me.template_background_Panel.Controls.Add(Me.template_footer_Label)
        Me.template_background_Panel.Controls.Add(Me.template_header_Label)
        Me.template_background_Panel.MinimumSize = New System.Drawing.Size(440, 410)
        Me.template_background_Panel.Name = "template_background_Panel"
        Me.Ttip_history.SetToolTip(Me.template_background_Panel, resources.GetString("template_background_Panel.ToolTip"))
        '
        'template_pageBg_Panel
        '
        resources.ApplyResources(Me.template_pageBg_Panel, "template_pageBg_Panel")
        Me.template_pageBg_Panel.BackColor = System.Drawing.Color.White
        Me.template_pageBg_Panel.Controls.Add(Me.template_comment_Label)
        Me.template_pageBg_Panel.Controls.Add(Me.template_pageText_Label)
        Me.template_pageBg_Panel.Name = "template_pageBg_Panel"
        Me.Ttip_history.SetToolTip(Me.template_pageBg_Panel, resources.GetString("template_pageBg_Panel.ToolTip"))
        '
        'template_comment_Label
        '
        resources.ApplyResources(Me.template_comment_Label, "template_comment_Label")
        Me.template_comment_Label.BackColor = System.Drawing.Color.Black
        Me.template_comment_Label.ForeColor = System.Drawing.Color.White
        Me.template_comment_Label.Name = "template_comment_Label"
        Me.Ttip_history.SetToolTip(Me.template_comment_Label, resources.GetString("template_comment_Label.ToolTip"))
        '
        'template_pageText_Label
        '
        resources.ApplyResources(Me.template_pageText_Label, "template_pageText_Label")
        Me.template_pageText_Label.ForeColor = System.Drawing.Color.Black
        Me.template_pageText_Label.Name = "template_pageText_Label"
        Me.Ttip_history.SetToolTip(Me.template_pageText_Label, resources.GetString("template_pageText_Label.ToolTip"))
        '
        'template_footer_Label
        '
        resources.ApplyResources(Me.template_footer_Label, "template_footer_Label")
        Me.template_footer_Label.BackColor = System.Drawing.Color.Black
        Me.template_footer_Label.ForeColor = System.Drawing.Color.White
        Me.template_footer_Label.Name = "template_footer_Label"
        Me.Ttip_history.SetToolTip(Me.template_footer_Label, resources.GetString("template_footer_Label.ToolTip"))
        '
        'template_header_Label
        '
        resources.ApplyResources(Me.template_header_Label, "template_header_Label")
        Me.template_header_Label.BackColor = System.Drawing.Color.Black
        Me.template_header_Label.ForeColor = System.Drawing.Color.White
        Me.template_header_Label.Name = "template_header_Label"
        Me.Ttip_history.SetToolTip(Me.template_header_Label, resources.GetString("template_header_Label.ToolTip"))
        '
        'Btn_userGroupsColors
        '
        resources.ApplyResources(Me.Btn_userGroupsColors, "Btn_userGroupsColors")
        Me.Btn_userGroupsColors.Name = "Btn_userGroupsColors"
        Me.Ttip_history.SetToolTip(Me.Btn_userGroupsColors, resources.GetString("Btn_userGroupsColors.ToolTip"))
        Me.Btn_userGroupsColors.UseVisualStyleBackColor = True
        '
        'Form_groupsColor
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_userGroupsColors)
        Me.Controls.Add(Me.Btn_next)
        Me.Controls.Add(Me.Btn_preview)
        Me.Controls.Add(Me.Btn_deleteSave)
        Me.Controls.Add(Me.GrpB_RGB)
        Me.Controls.Add(Me.Btn_close)
        Me.Controls.Add(Me.GrpB_selectZone)
        Me.Controls.Add(Me.Btn_saveGroup)
        Me.Controls.Add(Me.template_background_Panel)
        Me.KeyPreview = True
        Me.Name = "Form_groupsColor"
        Me.Ttip_history.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        CType(PB_blue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PB_green, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PB_red, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_selectZone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarBlue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpB_selectZone.ResumeLayout(False)
        Me.GrpB_selectZone.PerformLayout()
        CType(Me.PicB_colorPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicB_colorHeaderFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicB_colorBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicB_colorText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpB_RGB.ResumeLayout(False)
        Me.GrpB_RGB.PerformLayout()
        Me.template_background_Panel.ResumeLayout(False)
        Me.template_pageBg_Panel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_close As System.Windows.Forms.Button
    Friend WithEvents TrackBar_selectZone As System.Windows.Forms.TrackBar
    Friend WithEvents TB_green As System.Windows.Forms.TextBox
    Friend WithEvents TB_blue As System.Windows.Forms.TextBox
    Friend WithEvents TB_red As System.Windows.Forms.TextBox
    Friend WithEvents TrackBarBlue As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarGreen As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarRed As System.Windows.Forms.TrackBar
    Friend WithEvents template_background_Panel As System.Windows.Forms.Panel
    Friend WithEvents Btn_saveGroup As System.Windows.Forms.Button
    Friend WithEvents template_pageBg_Panel As System.Windows.Forms.Panel
    Friend WithEvents template_comment_Label As System.Windows.Forms.Label
    Friend WithEvents template_pageText_Label As System.Windows.Forms.Label
    Friend WithEvents template_footer_Label As System.Windows.Forms.Label
    Friend WithEvents template_header_Label As System.Windows.Forms.Label
    Friend WithEvents GrpB_selectZone As System.Windows.Forms.GroupBox
    Friend WithEvents PicB_colorPage As System.Windows.Forms.PictureBox
    Friend WithEvents PicB_colorHeaderFooter As System.Windows.Forms.PictureBox
    Friend WithEvents PicB_colorBackground As System.Windows.Forms.PictureBox
    Friend WithEvents PicB_colorText As System.Windows.Forms.PictureBox
    Friend WithEvents GrpB_RGB As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_deleteSave As System.Windows.Forms.Button

    Friend WithEvents Btn_preview As System.Windows.Forms.Button
    Friend WithEvents Btn_next As System.Windows.Forms.Button
    Friend WithEvents Ttip_history As System.Windows.Forms.ToolTip
    Friend WithEvents Btn_userGroupsColors As System.Windows.Forms.Button
End Class
