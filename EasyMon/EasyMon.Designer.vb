<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EasyMon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EasyMon))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TrayMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lbStartup = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btHide = New System.Windows.Forms.Button
        Me.cbCheckUpdates = New System.Windows.Forms.CheckBox
        Me.OnlineHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lHotKeys = New System.Windows.Forms.Label
        Me.StartupConfig1 = New asm.StartupConfig
        Me.PageFlow1 = New cegui.PageFlow
        Me.tpHome = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.tpSettings = New System.Windows.Forms.TabPage
        Me.llHomeOnSettings = New System.Windows.Forms.LinkLabel
        Me.tpHelp = New System.Windows.Forms.TabPage
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.lWiz = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btGoHelp = New System.Windows.Forms.Button
        Me.btGoSettigns = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btOnlineManual = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.fakeBoxToTestFirstTimeWiz = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OnlineHelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StopEasyMonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TrayMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PageFlow1.SuspendLayout()
        Me.tpHome.SuspendLayout()
        Me.tpSettings.SuspendLayout()
        Me.tpHelp.SuspendLayout()
        CType(Me.fakeBoxToTestFirstTimeWiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Hot key combination:"
        '
        'Tray
        '
        Me.Tray.ContextMenuStrip = Me.TrayMenu
        Me.Tray.Icon = CType(resources.GetObject("Tray.Icon"), System.Drawing.Icon)
        Me.Tray.Text = "EasyMon"
        Me.Tray.Visible = True
        '
        'TrayMenu
        '
        Me.TrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnlineHelpToolStripMenuItem1, Me.ToolStripSeparator2, Me.ManageSettingsToolStripMenuItem, Me.StopEasyMonToolStripMenuItem})
        Me.TrayMenu.Name = "TrayMenu"
        Me.TrayMenu.Size = New System.Drawing.Size(163, 76)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(159, 6)
        '
        'lbStartup
        '
        Me.lbStartup.AutoSize = True
        Me.lbStartup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbStartup.Location = New System.Drawing.Point(41, 102)
        Me.lbStartup.Name = "lbStartup"
        Me.lbStartup.Size = New System.Drawing.Size(93, 13)
        Me.lbStartup.TabIndex = 10
        Me.lbStartup.Text = "Startup options"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btHide)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 388)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(546, 37)
        Me.Panel1.TabIndex = 13
        '
        'btHide
        '
        Me.btHide.Location = New System.Drawing.Point(411, 6)
        Me.btHide.Name = "btHide"
        Me.btHide.Size = New System.Drawing.Size(95, 23)
        Me.btHide.TabIndex = 3
        Me.btHide.Text = "Hide"
        Me.btHide.UseVisualStyleBackColor = True
        '
        'cbCheckUpdates
        '
        Me.cbCheckUpdates.AutoSize = True
        Me.cbCheckUpdates.Checked = True
        Me.cbCheckUpdates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCheckUpdates.Location = New System.Drawing.Point(59, 151)
        Me.cbCheckUpdates.Name = "cbCheckUpdates"
        Me.cbCheckUpdates.Size = New System.Drawing.Size(113, 17)
        Me.cbCheckUpdates.TabIndex = 14
        Me.cbCheckUpdates.Text = "Check for updates"
        Me.cbCheckUpdates.UseVisualStyleBackColor = True
        '
        'OnlineHelpToolStripMenuItem
        '
        Me.OnlineHelpToolStripMenuItem.Name = "OnlineHelpToolStripMenuItem"
        Me.OnlineHelpToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.OnlineHelpToolStripMenuItem.Text = "Online Help"
        '
        'lHotKeys
        '
        Me.lHotKeys.AutoSize = True
        Me.lHotKeys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lHotKeys.Location = New System.Drawing.Point(55, 68)
        Me.lHotKeys.Name = "lHotKeys"
        Me.lHotKeys.Size = New System.Drawing.Size(46, 13)
        Me.lHotKeys.TabIndex = 7
        Me.lHotKeys.Text = "Win key"
        '
        'StartupConfig1
        '
        Me.StartupConfig1.Location = New System.Drawing.Point(58, 118)
        Me.StartupConfig1.Name = "StartupConfig1"
        Me.StartupConfig1.Size = New System.Drawing.Size(212, 30)
        Me.StartupConfig1.TabIndex = 11
        '
        'PageFlow1
        '
        Me.PageFlow1.Controls.Add(Me.tpHome)
        Me.PageFlow1.Controls.Add(Me.tpSettings)
        Me.PageFlow1.Controls.Add(Me.tpHelp)
        Me.PageFlow1.Location = New System.Drawing.Point(148, 75)
        Me.PageFlow1.Name = "PageFlow1"
        Me.PageFlow1.pageTitle = Me.lWiz
        Me.PageFlow1.SelectedIndex = 0
        Me.PageFlow1.Size = New System.Drawing.Size(377, 298)
        Me.PageFlow1.TabIndex = 18
        '
        'tpHome
        '
        Me.tpHome.Controls.Add(Me.Label5)
        Me.tpHome.Controls.Add(Me.btGoHelp)
        Me.tpHome.Controls.Add(Me.btGoSettigns)
        Me.tpHome.Location = New System.Drawing.Point(4, 22)
        Me.tpHome.Name = "tpHome"
        Me.tpHome.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHome.Size = New System.Drawing.Size(369, 272)
        Me.tpHome.TabIndex = 0
        Me.tpHome.Text = "Home"
        Me.tpHome.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gray
        Me.Label5.Location = New System.Drawing.Point(5, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "What do you want to do?"
        '
        'tpSettings
        '
        Me.tpSettings.Controls.Add(Me.Button1)
        Me.tpSettings.Controls.Add(Me.llHomeOnSettings)
        Me.tpSettings.Controls.Add(Me.Label1)
        Me.tpSettings.Controls.Add(Me.StartupConfig1)
        Me.tpSettings.Controls.Add(Me.lHotKeys)
        Me.tpSettings.Controls.Add(Me.cbCheckUpdates)
        Me.tpSettings.Controls.Add(Me.lbStartup)
        Me.tpSettings.Location = New System.Drawing.Point(4, 22)
        Me.tpSettings.Name = "tpSettings"
        Me.tpSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSettings.Size = New System.Drawing.Size(369, 272)
        Me.tpSettings.TabIndex = 1
        Me.tpSettings.Text = "Settings"
        Me.tpSettings.UseVisualStyleBackColor = True
        '
        'llHomeOnSettings
        '
        Me.llHomeOnSettings.AutoSize = True
        Me.llHomeOnSettings.Location = New System.Drawing.Point(304, 256)
        Me.llHomeOnSettings.Name = "llHomeOnSettings"
        Me.llHomeOnSettings.Size = New System.Drawing.Size(50, 13)
        Me.llHomeOnSettings.TabIndex = 16
        Me.llHomeOnSettings.TabStop = True
        Me.llHomeOnSettings.Text = "<< Home"
        '
        'tpHelp
        '
        Me.tpHelp.Controls.Add(Me.btOnlineManual)
        Me.tpHelp.Controls.Add(Me.Button2)
        Me.tpHelp.Controls.Add(Me.LinkLabel2)
        Me.tpHelp.Location = New System.Drawing.Point(4, 22)
        Me.tpHelp.Name = "tpHelp"
        Me.tpHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHelp.Size = New System.Drawing.Size(369, 272)
        Me.tpHelp.TabIndex = 2
        Me.tpHelp.Text = "Get Help"
        Me.tpHelp.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(304, 256)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel2.TabIndex = 19
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "<< Home"
        '
        'lWiz
        '
        Me.lWiz.AutoSize = True
        Me.lWiz.Font = New System.Drawing.Font("Verdana", 20.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lWiz.Location = New System.Drawing.Point(305, 19)
        Me.lWiz.Name = "lWiz"
        Me.lWiz.Size = New System.Drawing.Size(139, 32)
        Me.lWiz.TabIndex = 20
        Me.lWiz.Text = "Settings"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 20.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(139, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 32)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "EasyMon:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 40.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(134, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(387, 63)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "                        "
        '
        'btGoHelp
        '
        Me.btGoHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGoHelp.Image = CType(resources.GetObject("btGoHelp.Image"), System.Drawing.Image)
        Me.btGoHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGoHelp.Location = New System.Drawing.Point(30, 175)
        Me.btGoHelp.Name = "btGoHelp"
        Me.btGoHelp.Padding = New System.Windows.Forms.Padding(15, 0, 20, 0)
        Me.btGoHelp.Size = New System.Drawing.Size(323, 79)
        Me.btGoHelp.TabIndex = 1
        Me.btGoHelp.Text = "Get Help"
        Me.btGoHelp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGoHelp.UseVisualStyleBackColor = True
        '
        'btGoSettigns
        '
        Me.btGoSettigns.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btGoSettigns.Image = CType(resources.GetObject("btGoSettigns.Image"), System.Drawing.Image)
        Me.btGoSettigns.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btGoSettigns.Location = New System.Drawing.Point(30, 70)
        Me.btGoSettigns.Name = "btGoSettigns"
        Me.btGoSettigns.Padding = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.btGoSettigns.Size = New System.Drawing.Size(323, 79)
        Me.btGoSettigns.TabIndex = 0
        Me.btGoSettigns.Text = "Change Settings"
        Me.btGoSettigns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btGoSettigns.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(279, 63)
        Me.Button1.Name = "Button1"
        Me.Button1.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Change"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button1, "Change the Hot key combination")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btOnlineManual
        '
        Me.btOnlineManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btOnlineManual.Image = CType(resources.GetObject("btOnlineManual.Image"), System.Drawing.Image)
        Me.btOnlineManual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btOnlineManual.Location = New System.Drawing.Point(30, 43)
        Me.btOnlineManual.Name = "btOnlineManual"
        Me.btOnlineManual.Padding = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.btOnlineManual.Size = New System.Drawing.Size(323, 78)
        Me.btOnlineManual.TabIndex = 22
        Me.btOnlineManual.Text = "Online Manual"
        Me.btOnlineManual.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btOnlineManual.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(30, 150)
        Me.Button2.Name = "Button2"
        Me.Button2.Padding = New System.Windows.Forms.Padding(15, 0, 15, 0)
        Me.Button2.Size = New System.Drawing.Size(323, 78)
        Me.Button2.TabIndex = 21
        Me.Button2.Text = "Contact Support"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'fakeBoxToTestFirstTimeWiz
        '
        Me.fakeBoxToTestFirstTimeWiz.Location = New System.Drawing.Point(0, -3)
        Me.fakeBoxToTestFirstTimeWiz.Name = "fakeBoxToTestFirstTimeWiz"
        Me.fakeBoxToTestFirstTimeWiz.Size = New System.Drawing.Size(20, 16)
        Me.fakeBoxToTestFirstTimeWiz.TabIndex = 17
        Me.fakeBoxToTestFirstTimeWiz.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.EasyMonLogo
        Me.PictureBox1.Location = New System.Drawing.Point(11, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'OnlineHelpToolStripMenuItem1
        '
        Me.OnlineHelpToolStripMenuItem1.Image = My.Resources.Resources.button_info
        Me.OnlineHelpToolStripMenuItem1.Name = "OnlineHelpToolStripMenuItem1"
        Me.OnlineHelpToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.OnlineHelpToolStripMenuItem1.Text = "Online Help"
        '
        'ManageSettingsToolStripMenuItem
        '
        Me.ManageSettingsToolStripMenuItem.Image = My.Resources.Resources.edit
        Me.ManageSettingsToolStripMenuItem.Name = "ManageSettingsToolStripMenuItem"
        Me.ManageSettingsToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ManageSettingsToolStripMenuItem.Text = "Manage Settings"
        '
        'StopEasyMonToolStripMenuItem
        '
        Me.StopEasyMonToolStripMenuItem.Image = My.Resources.Resources.terminate
        Me.StopEasyMonToolStripMenuItem.Name = "StopEasyMonToolStripMenuItem"
        Me.StopEasyMonToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.StopEasyMonToolStripMenuItem.Text = "Stop EasyMon"
        '
        'EasyMon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(546, 425)
        Me.Controls.Add(Me.lWiz)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PageFlow1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.fakeBoxToTestFirstTimeWiz)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label8)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EasyMon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EasyMon"
        Me.TrayMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PageFlow1.ResumeLayout(False)
        Me.tpHome.ResumeLayout(False)
        Me.tpHome.PerformLayout()
        Me.tpSettings.ResumeLayout(False)
        Me.tpSettings.PerformLayout()
        Me.tpHelp.ResumeLayout(False)
        Me.tpHelp.PerformLayout()
        CType(Me.fakeBoxToTestFirstTimeWiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tray As System.Windows.Forms.NotifyIcon
    Friend WithEvents TrayMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lbStartup As System.Windows.Forms.Label
    Friend WithEvents StartupConfig1 As asm.StartupConfig
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btHide As System.Windows.Forms.Button
    Friend WithEvents cbCheckUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents OnlineHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManageSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopEasyMonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lHotKeys As System.Windows.Forms.Label
    Friend WithEvents OnlineHelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents fakeBoxToTestFirstTimeWiz As System.Windows.Forms.PictureBox
    Friend WithEvents PageFlow1 As cegui.PageFlow
    Friend WithEvents tpHome As System.Windows.Forms.TabPage
    Friend WithEvents tpSettings As System.Windows.Forms.TabPage
    Friend WithEvents tpHelp As System.Windows.Forms.TabPage
    Friend WithEvents btGoSettigns As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btGoHelp As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lWiz As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents llHomeOnSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btOnlineManual As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
