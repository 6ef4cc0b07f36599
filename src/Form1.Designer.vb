<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If disposing AndAlso processedImageBitmap IsNot Nothing Then
                processedImageBitmap.Dispose()
                processedImageBitmap = Nothing
            End If
            If disposing AndAlso updateProgressWindow IsNot Nothing Then
                updateProgressWindow.Dispose()
                updateProgressWindow = Nothing
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CbGenerateBlock = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Block = New System.Windows.Forms.ComboBox()
        Me.LengthBox = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SpecialBox2 = New System.Windows.Forms.CheckBox()
        Me.SpecialBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Savetxt = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CalcButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PassBox = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Kopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ausschneiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        Me.DragPanel = New System.Windows.Forms.Panel()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.PassLabel = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgrammToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WieFunktioniertMagicKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnlineFAQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÜberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagicKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OLabel = New System.Windows.Forms.Label()
        Me.Mlabel = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ImagePanel.SuspendLayout()
        Me.DragPanel.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Savetxt)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.CalcButton)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ImagePanel)
        Me.Panel1.Controls.Add(Me.DragPanel)
        Me.Panel1.Controls.Add(Me.InfoLabel)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel1.Name = "Panel1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.CbGenerateBlock)
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Block)
        Me.Panel4.Controls.Add(Me.LengthBox)
        Me.Panel4.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'CbGenerateBlock
        '
        resources.ApplyResources(Me.CbGenerateBlock, "CbGenerateBlock")
        Me.CbGenerateBlock.BackColor = System.Drawing.Color.Transparent
        Me.CbGenerateBlock.ForeColor = System.Drawing.Color.Black
        Me.CbGenerateBlock.Name = "CbGenerateBlock"
        Me.CbGenerateBlock.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Block
        '
        resources.ApplyResources(Me.Block, "Block")
        Me.Block.FormattingEnabled = True
        Me.Block.Items.AddRange(New Object() {resources.GetString("Block.Items"), resources.GetString("Block.Items1"), resources.GetString("Block.Items2"), resources.GetString("Block.Items3")})
        Me.Block.Name = "Block"
        '
        'LengthBox
        '
        resources.ApplyResources(Me.LengthBox, "LengthBox")
        Me.LengthBox.FormattingEnabled = True
        Me.LengthBox.Items.AddRange(New Object() {resources.GetString("LengthBox.Items"), resources.GetString("LengthBox.Items1"), resources.GetString("LengthBox.Items2"), resources.GetString("LengthBox.Items3")})
        Me.LengthBox.Name = "LengthBox"
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.SpecialBox2)
        Me.Panel3.Controls.Add(Me.SpecialBox1)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label6.Name = "Label6"
        '
        'SpecialBox2
        '
        resources.ApplyResources(Me.SpecialBox2, "SpecialBox2")
        Me.SpecialBox2.BackColor = System.Drawing.Color.Transparent
        Me.SpecialBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpecialBox2.Name = "SpecialBox2"
        Me.SpecialBox2.UseVisualStyleBackColor = False
        '
        'SpecialBox1
        '
        resources.ApplyResources(Me.SpecialBox1, "SpecialBox1")
        Me.SpecialBox1.BackColor = System.Drawing.Color.Transparent
        Me.SpecialBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SpecialBox1.Name = "SpecialBox1"
        Me.SpecialBox1.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseCompatibleTextRendering = True
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Savetxt
        '
        Me.Savetxt.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.Savetxt, "Savetxt")
        Me.Savetxt.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Savetxt.Name = "Savetxt"
        Me.Savetxt.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.AutoEllipsis = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Resources._016_close_1
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CalcButton
        '
        Me.CalcButton.BackColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.CalcButton, "CalcButton")
        Me.CalcButton.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.CalcButton.Name = "CalcButton"
        Me.CalcButton.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.PassBox)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'PassBox
        '
        Me.PassBox.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PassBox.ContextMenuStrip = Me.ContextMenuStrip1
        resources.ApplyResources(Me.PassBox, "PassBox")
        Me.PassBox.Name = "PassBox"
        Me.PassBox.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Kopieren, Me.Ausschneiden})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'Kopieren
        '
        Me.Kopieren.Name = "Kopieren"
        resources.ApplyResources(Me.Kopieren, "Kopieren")
        '
        'Ausschneiden
        '
        Me.Ausschneiden.Name = "Ausschneiden"
        resources.ApplyResources(Me.Ausschneiden, "Ausschneiden")
        '
        'ImagePanel
        '
        Me.ImagePanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.ImagePanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImagePanel.Controls.Add(Me.OLabel)
        resources.ApplyResources(Me.ImagePanel, "ImagePanel")
        Me.ImagePanel.Name = "ImagePanel"
        '
        'DragPanel
        '
        Me.DragPanel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.DragPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DragPanel.Controls.Add(Me.Mlabel)
        resources.ApplyResources(Me.DragPanel, "DragPanel")
        Me.DragPanel.Name = "DragPanel"
        '
        'InfoLabel
        '
        Me.InfoLabel.BackColor = System.Drawing.SystemColors.ControlLight
        Me.InfoLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InfoLabel.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.InfoLabel, "InfoLabel")
        Me.InfoLabel.Name = "InfoLabel"
        '
        'PassLabel
        '
        resources.ApplyResources(Me.PassLabel, "PassLabel")
        Me.PassLabel.BackColor = System.Drawing.Color.Transparent
        Me.PassLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PassLabel.Name = "PassLabel"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgrammToolStripMenuItem, Me.HilfeToolStripMenuItem, Me.ÜberToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ProgrammToolStripMenuItem
        '
        Me.ProgrammToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BeendenToolStripMenuItem})
        Me.ProgrammToolStripMenuItem.Name = "ProgrammToolStripMenuItem"
        resources.ApplyResources(Me.ProgrammToolStripMenuItem, "ProgrammToolStripMenuItem")
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = My.Resources.Resources._014_close
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        resources.ApplyResources(Me.BeendenToolStripMenuItem, "BeendenToolStripMenuItem")
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WieFunktioniertMagicKeyToolStripMenuItem, Me.ToolStripSeparator1, Me.OnlineFAQToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        resources.ApplyResources(Me.HilfeToolStripMenuItem, "HilfeToolStripMenuItem")
        '
        'WieFunktioniertMagicKeyToolStripMenuItem
        '
        Me.WieFunktioniertMagicKeyToolStripMenuItem.Image = My.Resources.Resources._028_faq
        Me.WieFunktioniertMagicKeyToolStripMenuItem.Name = "WieFunktioniertMagicKeyToolStripMenuItem"
        resources.ApplyResources(Me.WieFunktioniertMagicKeyToolStripMenuItem, "WieFunktioniertMagicKeyToolStripMenuItem")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'OnlineFAQToolStripMenuItem
        '
        Me.OnlineFAQToolStripMenuItem.Image = My.Resources.Resources._019_domain
        Me.OnlineFAQToolStripMenuItem.Name = "OnlineFAQToolStripMenuItem"
        resources.ApplyResources(Me.OnlineFAQToolStripMenuItem, "OnlineFAQToolStripMenuItem")
        '
        'ÜberToolStripMenuItem
        '
        Me.ÜberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MagicKeyToolStripMenuItem, Me.ToolStripSeparator2, Me.InfoToolStripMenuItem})
        Me.ÜberToolStripMenuItem.Name = "ÜberToolStripMenuItem"
        resources.ApplyResources(Me.ÜberToolStripMenuItem, "ÜberToolStripMenuItem")
        '
        'MagicKeyToolStripMenuItem
        '
        Me.MagicKeyToolStripMenuItem.Image = My.Resources.Resources._045_firmware
        Me.MagicKeyToolStripMenuItem.Name = "MagicKeyToolStripMenuItem"
        resources.ApplyResources(Me.MagicKeyToolStripMenuItem, "MagicKeyToolStripMenuItem")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Image = My.Resources.Resources._022_info
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        resources.ApplyResources(Me.InfoToolStripMenuItem, "InfoToolStripMenuItem")
        '
        'OLabel
        '
        resources.ApplyResources(Me.OLabel, "OLabel")
        Me.OLabel.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.OLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OLabel.Name = "OLabel"
        '
        'Mlabel
        '
        resources.ApplyResources(Me.Mlabel, "Mlabel")
        Me.Mlabel.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Mlabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Mlabel.Name = "Mlabel"
        '
        'Form1
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PassLabel)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ImagePanel.ResumeLayout(False)
        Me.ImagePanel.PerformLayout()
        Me.DragPanel.ResumeLayout(False)
        Me.DragPanel.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents DragPanel As Panel
    Friend WithEvents InfoLabel As Label
    Friend WithEvents CalcButton As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PassBox As TextBox
    Friend WithEvents PassLabel As Label
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Kopieren As ToolStripMenuItem
    Friend WithEvents Ausschneiden As ToolStripMenuItem
    Friend WithEvents Button3 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents LengthBox As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ProgrammToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WieFunktioniertMagicKeyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents OnlineFAQToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÜberToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MagicKeyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents InfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Savetxt As Button
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CbGenerateBlock As CheckBox
    Friend WithEvents ImagePanel As Panel
    Friend WithEvents Block As ComboBox
    Friend WithEvents SpecialBox1 As CheckBox
    Friend WithEvents SpecialBox2 As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents OLabel As Label
    Friend WithEvents Mlabel As Label
End Class
