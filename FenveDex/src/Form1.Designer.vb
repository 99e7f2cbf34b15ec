<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowWelcomeScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinimizeToTrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AddGestureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EditGesturesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HowToUseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowMouseShakerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.AddGestureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditGesturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ImageZone = New System.Windows.Forms.PictureBox
        Me.Finish = New System.Windows.Forms.Button
        Me.HowTo = New System.Windows.Forms.Button
        Me.EditGesture = New System.Windows.Forms.Button
        Me.Add = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ImageZone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(400, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowWelcomeScreenToolStripMenuItem, Me.MinimizeToTrayToolStripMenuItem, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ShowWelcomeScreenToolStripMenuItem
        '
        Me.ShowWelcomeScreenToolStripMenuItem.Name = "ShowWelcomeScreenToolStripMenuItem"
        Me.ShowWelcomeScreenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ShowWelcomeScreenToolStripMenuItem.Text = "Show Welcome Screen"
        '
        'MinimizeToTrayToolStripMenuItem
        '
        Me.MinimizeToTrayToolStripMenuItem.Name = "MinimizeToTrayToolStripMenuItem"
        Me.MinimizeToTrayToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.MinimizeToTrayToolStripMenuItem.Text = "Minimize to tray"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(191, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddGestureToolStripMenuItem1, Me.EditGesturesToolStripMenuItem1, Me.ToolStripSeparator4, Me.SettingsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'AddGestureToolStripMenuItem1
        '
        Me.AddGestureToolStripMenuItem1.Name = "AddGestureToolStripMenuItem1"
        Me.AddGestureToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.AddGestureToolStripMenuItem1.Text = "Add Gesture"
        '
        'EditGesturesToolStripMenuItem1
        '
        Me.EditGesturesToolStripMenuItem1.Name = "EditGesturesToolStripMenuItem1"
        Me.EditGesturesToolStripMenuItem1.Size = New System.Drawing.Size(142, 22)
        Me.EditGesturesToolStripMenuItem1.Text = "Edit Gestures"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(139, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowToUseToolStripMenuItem, Me.ToolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HowToUseToolStripMenuItem
        '
        Me.HowToUseToolStripMenuItem.Name = "HowToUseToolStripMenuItem"
        Me.HowToUseToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.HowToUseToolStripMenuItem.Text = "How to use?"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(136, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Mouse Shaker"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowMouseShakerToolStripMenuItem, Me.ToolStripSeparator2, Me.AddGestureToolStripMenuItem, Me.EditGesturesToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 104)
        '
        'ShowMouseShakerToolStripMenuItem
        '
        Me.ShowMouseShakerToolStripMenuItem.Name = "ShowMouseShakerToolStripMenuItem"
        Me.ShowMouseShakerToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ShowMouseShakerToolStripMenuItem.Text = "Show Mouse Shaker"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'AddGestureToolStripMenuItem
        '
        Me.AddGestureToolStripMenuItem.Name = "AddGestureToolStripMenuItem"
        Me.AddGestureToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.AddGestureToolStripMenuItem.Text = "Add Gesture"
        '
        'EditGesturesToolStripMenuItem
        '
        Me.EditGesturesToolStripMenuItem.Name = "EditGesturesToolStripMenuItem"
        Me.EditGesturesToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EditGesturesToolStripMenuItem.Text = "Edit Gestures"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'ImageZone
        '
        Me.ImageZone.BackColor = System.Drawing.Color.Transparent
        Me.ImageZone.Image = My.Resources.MSNLogo
        Me.ImageZone.Location = New System.Drawing.Point(157, 30)
        Me.ImageZone.Name = "ImageZone"
        Me.ImageZone.Size = New System.Drawing.Size(239, 147)
        Me.ImageZone.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ImageZone.TabIndex = 3
        Me.ImageZone.TabStop = False
        '
        'Finish
        '
        Me.Finish.BackColor = System.Drawing.Color.Transparent
        Me.Finish.FlatAppearance.BorderSize = 0
        Me.Finish.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Finish.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Finish.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Finish.Image = My.Resources.ButtonNormal
        Me.Finish.Location = New System.Drawing.Point(6, 136)
        Me.Finish.Name = "Finish"
        Me.Finish.Size = New System.Drawing.Size(143, 36)
        Me.Finish.TabIndex = 2
        Me.Finish.Text = "Exit"
        Me.Finish.UseVisualStyleBackColor = False
        '
        'HowTo
        '
        Me.HowTo.BackColor = System.Drawing.Color.Transparent
        Me.HowTo.FlatAppearance.BorderSize = 0
        Me.HowTo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.HowTo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.HowTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HowTo.Image = My.Resources.ButtonNormal
        Me.HowTo.Location = New System.Drawing.Point(6, 102)
        Me.HowTo.Name = "HowTo"
        Me.HowTo.Size = New System.Drawing.Size(143, 36)
        Me.HowTo.TabIndex = 2
        Me.HowTo.Text = "How to use?"
        Me.HowTo.UseVisualStyleBackColor = False
        '
        'EditGesture
        '
        Me.EditGesture.BackColor = System.Drawing.Color.Transparent
        Me.EditGesture.FlatAppearance.BorderSize = 0
        Me.EditGesture.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.EditGesture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.EditGesture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EditGesture.Image = My.Resources.ButtonNormal
        Me.EditGesture.Location = New System.Drawing.Point(6, 67)
        Me.EditGesture.Name = "EditGesture"
        Me.EditGesture.Size = New System.Drawing.Size(143, 36)
        Me.EditGesture.TabIndex = 2
        Me.EditGesture.Text = "Edit Gestures"
        Me.EditGesture.UseVisualStyleBackColor = False
        '
        'Add
        '
        Me.Add.BackColor = System.Drawing.Color.Transparent
        Me.Add.FlatAppearance.BorderSize = 0
        Me.Add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Add.Image = My.Resources.ButtonNormal
        Me.Add.Location = New System.Drawing.Point(6, 33)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(143, 36)
        Me.Add.TabIndex = 2
        Me.Add.Text = "Add Gesture"
        Me.Add.UseVisualStyleBackColor = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(400, 180)
        Me.Controls.Add(Me.ImageZone)
        Me.Controls.Add(Me.Finish)
        Me.Controls.Add(Me.HowTo)
        Me.Controls.Add(Me.EditGesture)
        Me.Controls.Add(Me.Add)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mouse Shaker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ImageZone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Add As System.Windows.Forms.Button
    Friend WithEvents EditGesture As System.Windows.Forms.Button
    Friend WithEvents HowTo As System.Windows.Forms.Button
    Friend WithEvents Finish As System.Windows.Forms.Button
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageZone As System.Windows.Forms.PictureBox
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowMouseShakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddGestureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditGesturesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MinimizeToTrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddGestureToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditGesturesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HowToUseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ShowWelcomeScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
