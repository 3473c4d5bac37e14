<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_main
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_main))
        Me.Label_installed_ver = New System.Windows.Forms.Label()
        Me.LinkLabel_download = New System.Windows.Forms.LinkLabel()
        Me.Label_latest_ver = New System.Windows.Forms.Label()
        Me.TextBox_info = New System.Windows.Forms.TextBox()
        Me.Label_status = New System.Windows.Forms.Label()
        Me.ProgressBar_upd = New System.Windows.Forms.ProgressBar()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Button_about = New System.Windows.Forms.Button()
        Me.LinkLabel_site = New System.Windows.Forms.LinkLabel()
        Me.NotifyIcon_main = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip_taskbar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_drv_upd_now = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_settings = New System.Windows.Forms.Button()
        Me.ContextMenuStrip_settings = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_upd_drv_at_start = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_check_for_app_updates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_upd_now = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_driver_check_now = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_upd_descr = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox_drv_upd_interval = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_notifications = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_notif_progress = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_notif_uptodate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button_support = New System.Windows.Forms.Button()
        Me.ToolTip_main = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox_status = New System.Windows.Forms.PictureBox()
        Me.Timer_main = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem_bootdelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_taskbar.SuspendLayout()
        Me.ContextMenuStrip_settings.SuspendLayout()
        CType(Me.PictureBox_status, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_installed_ver
        '
        Me.Label_installed_ver.AutoSize = True
        Me.Label_installed_ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label_installed_ver.Location = New System.Drawing.Point(8, 30)
        Me.Label_installed_ver.Name = "Label_installed_ver"
        Me.Label_installed_ver.Size = New System.Drawing.Size(393, 24)
        Me.Label_installed_ver.TabIndex = 0
        Me.Label_installed_ver.Text = "Your installed ""driver pack"" version: Loading..."
        '
        'LinkLabel_download
        '
        Me.LinkLabel_download.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LinkLabel_download.AutoSize = True
        Me.LinkLabel_download.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel_download.Location = New System.Drawing.Point(223, 337)
        Me.LinkLabel_download.Name = "LinkLabel_download"
        Me.LinkLabel_download.Size = New System.Drawing.Size(284, 24)
        Me.LinkLabel_download.TabIndex = 1
        Me.LinkLabel_download.TabStop = True
        Me.LinkLabel_download.Text = ">>> Download latest version <<<"
        Me.ToolTip_main.SetToolTip(Me.LinkLabel_download, "Go to the manufacturer's driver download page")
        Me.LinkLabel_download.Visible = False
        '
        'Label_latest_ver
        '
        Me.Label_latest_ver.AutoSize = True
        Me.Label_latest_ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label_latest_ver.Location = New System.Drawing.Point(8, 76)
        Me.Label_latest_ver.Name = "Label_latest_ver"
        Me.Label_latest_ver.Size = New System.Drawing.Size(354, 24)
        Me.Label_latest_ver.TabIndex = 3
        Me.Label_latest_ver.Text = "Latest version on the Internet: Checking..."
        '
        'TextBox_info
        '
        Me.TextBox_info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_info.Location = New System.Drawing.Point(12, 203)
        Me.TextBox_info.Multiline = True
        Me.TextBox_info.Name = "TextBox_info"
        Me.TextBox_info.ReadOnly = True
        Me.TextBox_info.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.TextBox_info.Size = New System.Drawing.Size(705, 121)
        Me.TextBox_info.TabIndex = 4
        Me.TextBox_info.Text = "Information is loading..."
        '
        'Label_status
        '
        Me.Label_status.AutoSize = True
        Me.Label_status.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label_status.Location = New System.Drawing.Point(8, 147)
        Me.Label_status.Name = "Label_status"
        Me.Label_status.Size = New System.Drawing.Size(203, 24)
        Me.Label_status.TabIndex = 5
        Me.Label_status.Text = "Checking for updates..."
        Me.ToolTip_main.SetToolTip(Me.Label_status, "Your system status")
        '
        'ProgressBar_upd
        '
        Me.ProgressBar_upd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar_upd.Location = New System.Drawing.Point(12, 174)
        Me.ProgressBar_upd.MarqueeAnimationSpeed = 50
        Me.ProgressBar_upd.Name = "ProgressBar_upd"
        Me.ProgressBar_upd.Size = New System.Drawing.Size(705, 23)
        Me.ProgressBar_upd.TabIndex = 6
        '
        'Button_Exit
        '
        Me.Button_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Exit.Location = New System.Drawing.Point(642, 394)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(75, 25)
        Me.Button_Exit.TabIndex = 1
        Me.Button_Exit.Text = "Exit"
        Me.ToolTip_main.SetToolTip(Me.Button_Exit, "Why do this?")
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'Button_about
        '
        Me.Button_about.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_about.Location = New System.Drawing.Point(561, 394)
        Me.Button_about.Name = "Button_about"
        Me.Button_about.Size = New System.Drawing.Size(75, 25)
        Me.Button_about.TabIndex = 8
        Me.Button_about.Text = "About..."
        Me.ToolTip_main.SetToolTip(Me.Button_about, "Displays program information")
        Me.Button_about.UseVisualStyleBackColor = True
        '
        'LinkLabel_site
        '
        Me.LinkLabel_site.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel_site.AutoSize = True
        Me.LinkLabel_site.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel_site.Location = New System.Drawing.Point(12, 396)
        Me.LinkLabel_site.Name = "LinkLabel_site"
        Me.LinkLabel_site.Size = New System.Drawing.Size(152, 18)
        Me.LinkLabel_site.TabIndex = 9
        Me.LinkLabel_site.TabStop = True
        Me.LinkLabel_site.Text = "More at TorriLin.com"
        Me.ToolTip_main.SetToolTip(Me.LinkLabel_site, "More brilliant utilities!")
        '
        'NotifyIcon_main
        '
        Me.NotifyIcon_main.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon_main.ContextMenuStrip = Me.ContextMenuStrip_taskbar
        Me.NotifyIcon_main.Icon = CType(resources.GetObject("NotifyIcon_main.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_main.Text = "Automatic Graphics driver Updater"
        Me.NotifyIcon_main.Visible = True
        '
        'ContextMenuStrip_taskbar
        '
        Me.ContextMenuStrip_taskbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_exit, Me.ToolStripMenuItem_open, Me.ToolStripMenuItem_drv_upd_now})
        Me.ContextMenuStrip_taskbar.Name = "ContextMenuStrip_taskbar"
        Me.ContextMenuStrip_taskbar.Size = New System.Drawing.Size(261, 76)
        '
        'ToolStripMenuItem_exit
        '
        Me.ToolStripMenuItem_exit.Name = "ToolStripMenuItem_exit"
        Me.ToolStripMenuItem_exit.Size = New System.Drawing.Size(260, 24)
        Me.ToolStripMenuItem_exit.Text = "Exit"
        '
        'ToolStripMenuItem_open
        '
        Me.ToolStripMenuItem_open.Name = "ToolStripMenuItem_open"
        Me.ToolStripMenuItem_open.Size = New System.Drawing.Size(260, 24)
        Me.ToolStripMenuItem_open.Text = "Open"
        '
        'ToolStripMenuItem_drv_upd_now
        '
        Me.ToolStripMenuItem_drv_upd_now.Image = My.Resources.StatusFlagBlue16
        Me.ToolStripMenuItem_drv_upd_now.Name = "ToolStripMenuItem_drv_upd_now"
        Me.ToolStripMenuItem_drv_upd_now.Size = New System.Drawing.Size(260, 24)
        Me.ToolStripMenuItem_drv_upd_now.Text = "Check for new drivers again"
        '
        'Button_settings
        '
        Me.Button_settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_settings.ContextMenuStrip = Me.ContextMenuStrip_settings
        Me.Button_settings.Location = New System.Drawing.Point(561, 363)
        Me.Button_settings.Name = "Button_settings"
        Me.Button_settings.Size = New System.Drawing.Size(75, 25)
        Me.Button_settings.TabIndex = 12
        Me.Button_settings.Text = "Settings"
        Me.Button_settings.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip_settings
        '
        Me.ContextMenuStrip_settings.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_upd_drv_at_start, Me.ToolStripMenuItem_check_for_app_updates, Me.ToolStripSeparator1, Me.ToolStripMenuItem_upd_now, Me.ToolStripMenuItem_driver_check_now, Me.ToolStripSeparator2, Me.ToolStripMenuItem_upd_descr, Me.ToolStripComboBox_drv_upd_interval, Me.ToolStripSeparator3, Me.ToolStripMenuItem_notifications, Me.ToolStripMenuItem_bootdelay})
        Me.ContextMenuStrip_settings.Name = "ContextMenuStrip_settings"
        Me.ContextMenuStrip_settings.Size = New System.Drawing.Size(314, 222)
        Me.ContextMenuStrip_settings.Text = "Driver check interval (min):"
        '
        'ToolStripMenuItem_upd_drv_at_start
        '
        Me.ToolStripMenuItem_upd_drv_at_start.Checked = True
        Me.ToolStripMenuItem_upd_drv_at_start.CheckOnClick = True
        Me.ToolStripMenuItem_upd_drv_at_start.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_upd_drv_at_start.Name = "ToolStripMenuItem_upd_drv_at_start"
        Me.ToolStripMenuItem_upd_drv_at_start.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_upd_drv_at_start.Text = "Check for new drivers at startup"
        Me.ToolStripMenuItem_upd_drv_at_start.ToolTipText = "If enabled, the application will check for updates to your " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "graphics card drive" & _
    "rs at every PC startup"
        '
        'ToolStripMenuItem_check_for_app_updates
        '
        Me.ToolStripMenuItem_check_for_app_updates.Checked = True
        Me.ToolStripMenuItem_check_for_app_updates.CheckOnClick = True
        Me.ToolStripMenuItem_check_for_app_updates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_check_for_app_updates.Name = "ToolStripMenuItem_check_for_app_updates"
        Me.ToolStripMenuItem_check_for_app_updates.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_check_for_app_updates.Text = "Check for program updates too"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(310, 6)
        '
        'ToolStripMenuItem_upd_now
        '
        Me.ToolStripMenuItem_upd_now.Image = My.Resources.GlobeSearch16
        Me.ToolStripMenuItem_upd_now.Name = "ToolStripMenuItem_upd_now"
        Me.ToolStripMenuItem_upd_now.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem_upd_now.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_upd_now.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_upd_now.Text = "Check for app updates now"
        '
        'ToolStripMenuItem_driver_check_now
        '
        Me.ToolStripMenuItem_driver_check_now.Image = My.Resources.StatusFlagBlue16
        Me.ToolStripMenuItem_driver_check_now.Name = "ToolStripMenuItem_driver_check_now"
        Me.ToolStripMenuItem_driver_check_now.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem_driver_check_now.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_driver_check_now.Text = "Check for new drivers again"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(310, 6)
        '
        'ToolStripMenuItem_upd_descr
        '
        Me.ToolStripMenuItem_upd_descr.Name = "ToolStripMenuItem_upd_descr"
        Me.ToolStripMenuItem_upd_descr.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_upd_descr.Text = "Driver check interval (hours):"
        '
        'ToolStripComboBox_drv_upd_interval
        '
        Me.ToolStripComboBox_drv_upd_interval.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ToolStripComboBox_drv_upd_interval.Items.AddRange(New Object() {"1", "3", "8", "24", "48", "72", "168"})
        Me.ToolStripComboBox_drv_upd_interval.MaxLength = 3
        Me.ToolStripComboBox_drv_upd_interval.Name = "ToolStripComboBox_drv_upd_interval"
        Me.ToolStripComboBox_drv_upd_interval.Size = New System.Drawing.Size(121, 28)
        Me.ToolStripComboBox_drv_upd_interval.ToolTipText = "Regulates how often (in hours) the app will check for new drivers. (Max=595, 0=no" & _
    " update check)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(310, 6)
        '
        'ToolStripMenuItem_notifications
        '
        Me.ToolStripMenuItem_notifications.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_notif_progress, Me.ToolStripMenuItem_notif_uptodate})
        Me.ToolStripMenuItem_notifications.Image = My.Resources.Alert48
        Me.ToolStripMenuItem_notifications.Name = "ToolStripMenuItem_notifications"
        Me.ToolStripMenuItem_notifications.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_notifications.Text = "Notifications"
        '
        'ToolStripMenuItem_notif_progress
        '
        Me.ToolStripMenuItem_notif_progress.Checked = True
        Me.ToolStripMenuItem_notif_progress.CheckOnClick = True
        Me.ToolStripMenuItem_notif_progress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_notif_progress.Name = "ToolStripMenuItem_notif_progress"
        Me.ToolStripMenuItem_notif_progress.Size = New System.Drawing.Size(335, 24)
        Me.ToolStripMenuItem_notif_progress.Text = "Notify that app is checking for updates"
        Me.ToolStripMenuItem_notif_progress.ToolTipText = "If enabled, the app will notify you with a bubble that it is checking for updates " & _
    "in the background"
        '
        'ToolStripMenuItem_notif_uptodate
        '
        Me.ToolStripMenuItem_notif_uptodate.Checked = True
        Me.ToolStripMenuItem_notif_uptodate.CheckOnClick = True
        Me.ToolStripMenuItem_notif_uptodate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_notif_uptodate.Name = "ToolStripMenuItem_notif_uptodate"
        Me.ToolStripMenuItem_notif_uptodate.Size = New System.Drawing.Size(335, 24)
        Me.ToolStripMenuItem_notif_uptodate.Text = "Notify on drivers up-to-date"
        Me.ToolStripMenuItem_notif_uptodate.ToolTipText = "If enabled, the app will notify you that your drivers are up to date"
        '
        'Button_support
        '
        Me.Button_support.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_support.Location = New System.Drawing.Point(642, 363)
        Me.Button_support.Name = "Button_support"
        Me.Button_support.Size = New System.Drawing.Size(75, 25)
        Me.Button_support.TabIndex = 13
        Me.Button_support.Text = "Support"
        Me.ToolTip_main.SetToolTip(Me.Button_support, "Displays the list of supported graphics cards")
        Me.Button_support.UseVisualStyleBackColor = True
        '
        'PictureBox_status
        '
        Me.PictureBox_status.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_status.Image = My.Resources.Search48
        Me.PictureBox_status.Location = New System.Drawing.Point(669, 123)
        Me.PictureBox_status.Name = "PictureBox_status"
        Me.PictureBox_status.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox_status.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_status.TabIndex = 2
        Me.PictureBox_status.TabStop = False
        '
        'Timer_main
        '
        Me.Timer_main.Interval = 1000000
        '
        'ToolStripMenuItem_bootdelay
        '
        Me.ToolStripMenuItem_bootdelay.Name = "ToolStripMenuItem_bootdelay"
        Me.ToolStripMenuItem_bootdelay.Size = New System.Drawing.Size(313, 24)
        Me.ToolStripMenuItem_bootdelay.Text = "Delay until check at boot: "
        Me.ToolStripMenuItem_bootdelay.ToolTipText = "Determines how many seconds the app will wait during" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "a Windows boot until it checks for " & _
    "updates." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This gives Windows some time to connect to the Internet pro" & _
    "perly."
        '
        'Form_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 430)
        Me.Controls.Add(Me.Button_support)
        Me.Controls.Add(Me.Button_settings)
        Me.Controls.Add(Me.LinkLabel_site)
        Me.Controls.Add(Me.Button_about)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.ProgressBar_upd)
        Me.Controls.Add(Me.Label_status)
        Me.Controls.Add(Me.TextBox_info)
        Me.Controls.Add(Me.Label_latest_ver)
        Me.Controls.Add(Me.PictureBox_status)
        Me.Controls.Add(Me.LinkLabel_download)
        Me.Controls.Add(Me.Label_installed_ver)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_main"
        Me.Text = "Automatic graphics driver updater"
        Me.ContextMenuStrip_taskbar.ResumeLayout(False)
        Me.ContextMenuStrip_settings.ResumeLayout(False)
        CType(Me.PictureBox_status, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_installed_ver As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_download As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox_status As System.Windows.Forms.PictureBox
    Friend WithEvents Label_latest_ver As System.Windows.Forms.Label
    Friend WithEvents TextBox_info As System.Windows.Forms.TextBox
    Friend WithEvents Label_status As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_upd As System.Windows.Forms.ProgressBar
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Button_about As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_site As System.Windows.Forms.LinkLabel
    Friend WithEvents NotifyIcon_main As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip_taskbar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Button_settings As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_settings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_upd_drv_at_start As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_check_for_app_updates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip_main As System.Windows.Forms.ToolTip
    Friend WithEvents Button_support As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem_upd_now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_driver_check_now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_drv_upd_now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_main As System.Windows.Forms.Timer
    Friend WithEvents ToolStripComboBox_drv_upd_interval As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_upd_descr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_notifications As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_notif_progress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_notif_uptodate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_bootdelay As System.Windows.Forms.ToolStripMenuItem

End Class
