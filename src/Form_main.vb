' Checks whether a newer graphics driver is published than the one installed, and shows the result
' in this window or in a tray icon. Load sets up the Run registry entry, tray mode and menu
' states, then starts two threads that pass their work back to the UI thread with BeginInvoke. A
' check pings a fixed host, AMD_CHECK builds download_address from laptop, OS and card name, and
' AMD_routine downloads that page, parses the latest revision and date, and compares them with the
' registry values from GetMyCatalystVer. Timer_main repeats the check, and every menu toggle saves
' its setting at once.
Imports System.Net, System.IO, System.Management, System.Runtime.InteropServices


Public Class Form_main
    ''' <summary>
    ''' Read once when the form is built. AMD_routine swaps "." for this before Decimal.Parse and
    ''' swaps it back before building a Version, so parsing and display both work in comma cultures.
    ''' </summary>
    Public decimal_separator As String = System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator  'get the current region decimal separator character


    ''' <summary>
    ''' Picks the 64 or 32 suffix in every branch of AMD_CHECK.
    ''' </summary>
    Public x64_System As Boolean = Environment.Is64BitOperatingSystem() 'doublecheck if system is 64-bit
    ''' <summary>
    ''' Runs the WMI query while the form is being built. If the query fails, GetGraphicsCardName
    ''' returns the exception message, and the regex is tested against that text. Only when this is
    ''' True does a driver check go on to fetch a page.
    ''' </summary>
    Public AMD As Boolean = System.Text.RegularExpressions.Regex.IsMatch(GetGraphicsCardName(), "AMD|ATI") 'check to see if AMD card is present
    ''' <summary>
    ''' AMD_CHECK looks for the substrings "XP", "Vista", "Windows 7" and "Windows 8" in this name.
    ''' A name with none of them leaves the current-series address ending in an empty os parameter.
    ''' </summary>
    Public OS As String = My.Computer.Info.OSFullName 'Get OS
    ''' <summary>
    ''' Chooses between the desktop and mobile download pages in AMD_CHECK.
    ''' </summary>
    Public is_laptop As Boolean = is_laptop_func() 'check the needed in global scope
    ''' <summary>
    ''' AMD_CHECK writes this and AMD_routine downloads from it. GoToDownload opens it. It holds
    ''' whatever the latest check built.
    ''' </summary>
    Public download_address As String
    ''' <summary>
    ''' The delegates are kept in fields because RemoveHandler in Form_main_Resize must get the same
    ''' instances that AddHandler attached. AddressOf at each call would make new ones.
    ''' </summary>
    Public GoToDownload_handler As EventHandler = AddressOf GoToDownload
    Public check_driver_updates_handler As EventHandler = AddressOf check_driver_updates
    Public load_installed_data_handler As EventHandler = AddressOf load_installed_data

    ''' <summary>
    ''' Asks Windows to trim this process's working set. Pages come back on next use, so only the
    ''' resident size drops. MinimizeFootprint ignores the return value.
    ''' </summary>
    <DllImport("psapi.dll")> Private Shared Function EmptyWorkingSet(ByVal hwProc As IntPtr) As Integer 'for clearing memory (reduce RAM usage)
    End Function

    ''' <summary>
    ''' Raised when the user asks for help, for example with F1, while the form has focus.
    ''' </summary>
    Private Sub Form_main_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        MsgBox("To run this program as an Administrator, right click it (or its shortcut), select 'Run as an administrator' and enter administrator password if required.", MsgBoxStyle.Information, "Help on Admin priviledges")
    End Sub

    ''' <summary>
    ''' The order matters. The Run entry is written first, then /autorun hides the form and sleeps,
    ''' then menu states are set, and only then do the background work and the timer start.
    ''' </summary>
    Private Sub Form_main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Settings.AutoStart = True Then
            Dim reg_key_run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

            ' "none" is the default when the value is missing, so a first run takes the rewrite
            ' branch below.
            Dim readValue As String = reg_key_run.GetValue("AutoGraphicsUpdater", "none")

            ' The entry is rewritten when it is missing or points at another path, for example
            ' after the program folder moves. It then always names the current folder with
            ' /autorun.
            If (readValue = "none" Or (Not readValue = My.Application.Info.DirectoryPath & "\AutoGraphicsUpdater.exe /autorun")) Then
                reg_key_run.SetValue("AutoGraphicsUpdater", My.Application.Info.DirectoryPath & "\AutoGraphicsUpdater.exe /autorun")
            End If
            reg_key_run.Close()
        End If


        'run the app as a background Thread at startup
        Dim cmdargs() As String = System.Environment.GetCommandLineArgs()
        ' The Run entry adds /autorun, so a start at login goes straight to the tray without
        ' showing the window.
        If cmdargs.Contains("/autorun") Then
            Me.ShowInTaskbar = False
            NotifyIcon_main.Visible = True
            Me.WindowState = FormWindowState.Minimized
            Me.Visible = False
            ' BootDelay is in seconds, so 60 becomes 60000 ms. The sleep runs on the UI thread
            ' inside Load, so the threads started below also wait for it.
            System.Threading.Thread.Sleep(My.Settings.BootDelay * 1000) 'delay checking for updates at start
        Else
            Me.NotifyIcon_main.Visible = False
        End If


        'set initial checkbox values into their corresponding objects
        'startup updates
        If My.Settings.AutoStart = True Then
            ' The app-update menu item can only be used while autostart is on. The click handler
            ' keeps the same rule.
            Me.ToolStripMenuItem_upd_drv_at_start.Checked = True
            Me.ToolStripMenuItem_check_for_app_updates.Enabled = True
        Else
            Me.ToolStripMenuItem_upd_drv_at_start.Checked = False
            Me.ToolStripMenuItem_check_for_app_updates.Enabled = False
        End If

        If My.Settings.AutoUpdate = True Then
            Me.ToolStripMenuItem_check_for_app_updates.Checked = True
            ' Runs the app update check on its own thread, so Load does not wait for it.
            Dim app_upd_Thread As New Threading.Thread(Sub() Updating.CheckForUpdates(False))
            app_upd_Thread.Start()
        Else
            Me.ToolStripMenuItem_check_for_app_updates.Checked = False
        End If


        If My.Settings.ShowCheckingMsg = True Then
            Me.ToolStripMenuItem_notif_progress.Checked = True
        Else
            Me.ToolStripMenuItem_notif_progress.Checked = False
        End If

        If My.Settings.ShowDriversUpToDate = True Then
            Me.ToolStripMenuItem_notif_uptodate.Checked = True
        Else
            Me.ToolStripMenuItem_notif_uptodate.Checked = False
        End If


        ' Uses the same text as ToolStripMenuItem_bootdelay_Click, so both places show the value
        ' the same way.
        Me.ToolStripMenuItem_bootdelay.Text = "Delay until check at boot: " & My.Settings.BootDelay.ToString & " sec"
        ' Setting Text raises TextChanged when the value differs. The handler then parses the
        ' stored number and saves it back.
        Me.ToolStripComboBox_drv_upd_interval.Text = My.Settings.DrvUpdInterval.ToString

        ' The thread only posts load_installed_data back to the UI thread through BeginInvoke. The
        ' registry and WMI reads run there once the message queue is pumped after Load.
        Dim load_installed_info_Thread As New Threading.Thread(AddressOf load_installed_data) 'load installed driver info in background
        load_installed_info_Thread.Start()
        ' The form is passed as sender, so AMD_routine's ToolStripMenuItem test fails and the
        ' startup check shows no finish message box.
        Dim renew_driver_check_Thread As New Threading.Thread(Sub() check_driver_updates(sender, e))
        renew_driver_check_Thread.Start()


        'set the timer
        If My.Settings.DrvUpdInterval > 0 Then
            ' Converts hours to milliseconds: 24 gives 86,400,000. The 595-hour cap in the combo
            ' handler gives at most 2,142,000,000, which fits Timer.Interval's Int32. A value of 0
            ' leaves the timer stopped.
            Me.Timer_main.Interval = My.Settings.DrvUpdInterval * 60 * 60 * 1000
            Me.Timer_main.Start()
        End If

        'end _load

    End Sub
    Private Function GetHtmlPage2_not_used() As String
        Dim response As WebResponse
        Dim reader As StreamReader
        Dim request As WebRequest = Nothing

        request = WebRequest.Create(download_address)

        response = request.GetResponse()
        reader = New StreamReader(response.GetResponseStream())
        Return reader.ReadToEnd()
    End Function

    ''' <summary>
    ''' Returns the first non-empty Name among the Win32_VideoController instances. With no
    ''' instances it returns an empty string. A ManagementException returns its message instead of a
    ''' name, so callers testing Contains see that text.
    ''' </summary>
    Private Function GetGraphicsCardName() As String
        Dim name As String = String.Empty

        Try
            Dim mos As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")
            Dim queryCollection = mos.Get()

            For Each mo As ManagementObject In queryCollection
                name = mo.GetPropertyValue("Name").ToString
                If Not String.IsNullOrEmpty(name) Then
                    Exit For
                End If
            Next

        Catch e As ManagementException
            Return e.Message

        End Try

        Return name
    End Function

    Private Function GetGraphicsDriverVersion() As String
        Dim name As String = String.Empty

        Try
                Dim mos As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_VideoController")
                Dim queryCollection = mos.Get()

                For Each mo As ManagementObject In queryCollection
                    name = mo.GetPropertyValue("DriverVersion").ToString
                    If Not String.IsNullOrEmpty(name) Then
                        Exit For
                    End If
                Next

            Catch e As ManagementException
                Return e.Message
            End Try

            Return name
    End Function


    ''' <summary>
    ''' Treats every BatteryChargeStatus other than NoSystemBattery as a laptop, Unknown included,
    ''' because the enum name is compared as a string. Any exception counts as a desktop.
    ''' </summary>
    Public Function is_laptop_func() As Boolean
        Dim battery_status As String
        Try
            Dim power_status As PowerStatus = SystemInformation.PowerStatus
            battery_status = power_status.BatteryChargeStatus.ToString()
            If battery_status = "NoSystemBattery" Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Returns five strings (indexes 0 to 4): Catalyst_Version, DriverVersion, DriverDate,
    ''' ProviderName and the Control Center version. A missing value comes back as its "Unable to
    ''' get..." text, never Nothing, so callers can concatenate them directly.
    ''' </summary>
    Public Function GetMyCatalystVer() As String()
        Dim myDetails(4) As String
        Dim reg_key_driver_info As Microsoft.Win32.RegistryKey
        ' Opened read-only. Subkey 0000 is the only instance of this class key that is read.
        reg_key_driver_info = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4d36e968-e325-11ce-bfc1-08002be10318}\0000", False)

        myDetails(0) = reg_key_driver_info.GetValue("Catalyst_Version", "Unable to get Catalyst Version").ToString
        myDetails(1) = reg_key_driver_info.GetValue("DriverVersion", "Unable to get Driver Version").ToString
        myDetails(2) = reg_key_driver_info.GetValue("DriverDate", "Unable to get Driver date").ToString
        myDetails(3) = reg_key_driver_info.GetValue("ProviderName", "Unable to get Manufacturer").ToString
        reg_key_driver_info.Close()

        Dim reg_key_ccc_ver As Microsoft.Win32.RegistryKey 'open another key for the version of CCC - Catalyst Control Center
        reg_key_ccc_ver = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ATI\ACE\Settings\APM", False)
        ' This second key is optional. The null-conditional operator turns a missing key into
        ' Nothing, and If substitutes the message.
        myDetails(4) = If(reg_key_ccc_ver?.GetValue("LastImportedVersion"), "Unable to get CCC version").ToString
        reg_key_ccc_ver?.Close()

        Return myDetails
    End Function

    Private Sub LinkLabel_download_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_download.LinkClicked
        GoToDownload()
    End Sub
    ''' <summary>
    ''' Also attached as GoToDownload_handler. VB relaxed delegate conversion lets this
    ''' parameterless Sub serve as an EventHandler. Process.Start hands the address to the default
    ''' handler for that scheme.
    ''' </summary>
    Private Sub GoToDownload()
        System.Diagnostics.Process.Start(download_address)
    End Sub

    Private Sub LinkLabel_site_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_site.LinkClicked
        System.Diagnostics.Process.Start("http://www.torrilin.com")
    End Sub

    ''' <summary>
    ''' End stops the process at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        End
    End Sub

    ''' <summary>
    ''' Trims memory before the modal dialog opens. After it closes, disposes it and forces a
    ''' collection so its resources go at once.
    ''' </summary>
    Private Sub Button_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_about.Click
        Dim about_box As New AboutBox_TorriLin
        MinimizeFootprint()

        about_box.ShowDialog()
        about_box.Dispose()
        GC.Collect()
    End Sub

    'see http://stackoverflow.com/questions/101273/how-do-i-programmatically-minimize-the-memory-usage-of-my-process
    Private Shared Sub MinimizeFootprint()
        ' Passes the current process handle to EmptyWorkingSet.
        EmptyWorkingSet(Diagnostics.Process.GetCurrentProcess().Handle)
    End Sub


    ''' <summary>
    ''' When called from a worker thread, it posts itself to the UI thread and returns. So the ping,
    ''' the page download and all UI updates run on the UI thread. The same method is the tray
    ''' DoubleClick handler and is called from the menus and the timer.
    ''' </summary>
    Private Sub check_driver_updates(sender As Object, e As EventArgs)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New check_driver_updatesDelegate(Sub() check_driver_updates(sender, e)))
        Else
            Me.ProgressBar_upd.Style = Windows.Forms.ProgressBarStyle.Marquee
            Me.Cursor = Windows.Forms.Cursors.AppStarting
            Dim status_net As Boolean = False

            Try
                ' Ping returns False when there is no reply and throws when, for example, the name
                ' cannot be resolved. The catch resets the busy indicators and leaves before any
                ' status text changes.
                status_net = My.Computer.Network.Ping("google.com")
            Catch ex As Exception
                ProgressBar_upd.Style = Windows.Forms.ProgressBarStyle.Continuous
                Me.Cursor = Windows.Forms.Cursors.Arrow
                MsgBox("Error downloading new version info. Configuring the app to run with admin rights or checking your Internet connection may fix the problem." & Microsoft.VisualBasic.vbCrLf & "Error: " & ex.Message, vbExclamation, Nothing)
                Exit Sub
            End Try

            If status_net = True Then
                Label_status.Text = "Checking for updates..."
                Me.PictureBox_status.Image = My.Resources.Search48
                ' The tray icon's visibility is used throughout as the sign that the form is
                ' running in the background.
                If NotifyIcon_main.Visible = True Then 'if in background
                    NotifyIcon_main.Icon = My.Resources.GlobeRefresh32
                    If My.Settings.ShowCheckingMsg Then
                        NotifyIcon_main.ShowBalloonTip(400, My.Application.Info.Title, "Checking for graphics drivers updates...", ToolTipIcon.Info)
                    End If
                End If

                If AMD = True Then
                    ' sender is passed through unchanged, because AMD_routine decides from its
                    ' type whether to show a result box.
                    AMD_CHECK(sender, e)
                End If

            Else
                ProgressBar_upd.Style = Windows.Forms.ProgressBarStyle.Continuous
                ' The offline path fills the bar, to show that the check has ended.
                ProgressBar_upd.Value = 100
                Me.Cursor = Windows.Forms.Cursors.Arrow
                Label_status.Text = "You are not connected to the internet"
                Label_latest_ver.Text = ""
                Me.PictureBox_status.Image = My.Resources.Alert48
            End If
            ' Runs after both the online and the offline paths, but not when the ping throws.
            MinimizeFootprint()
        End If
    End Sub
    ''' <summary>
    ''' Parameterless, because BeginInvoke gets a lambda or AddressOf target that already captures
    ''' what it needs.
    ''' </summary>
    Private Delegate Sub check_driver_updatesDelegate()
    Private Delegate Sub load_installed_dataDelegate()

    ''' <summary>
    ''' Builds download_address in two passes. The first pass picks a desktop or mobile page and
    ''' adds an OS suffix. The second pass throws that away for the listed older card series and
    ''' builds a legacy address. Example: a 64-bit desktop named "Microsoft Windows 7 Professional"
    ''' with a "Radeon HD 7850" gets the desktop base plus "Windows+7+-+64".
    ''' </summary>
    Private Sub AMD_CHECK(sender As Object, e As EventArgs)
        'this check for the new driver regardless of installed OS... actualy needed for XP
        If Not is_laptop Then 'it's a desktop comp.
            ' Each branch assigns a fresh base before appending, so suffixes from an earlier check
            ' never build up in the field.
            download_address = "http://support.amd.com/en-us/download/desktop?os="
            If OS.Contains("XP") Then
                If x64_System Then
                    download_address += "Windows+XP+-+64"
                Else
                    download_address += "Windows+XP+-+Professional/Home"
                End If
            End If

            If OS.Contains("Vista") Then
                If x64_System Then
                    download_address += "Windows+Vista+-+64"
                Else
                    download_address += "Windows+Vista+-+32"
                End If
            End If

            ' "Windows 8" also matches 8.1 names. Both map to the Windows 7 suffix on these pages.
            If OS.Contains("Windows 7") Or OS.Contains("Windows 8") Then

                If x64_System Then
                    download_address += "Windows+7+-+64"
                Else
                    download_address += "Windows+7+-+32"
                End If

            End If
        Else 'it's a laptop
            download_address = "http://support.amd.com/en-us/download/mobile?os="
            If OS.Contains("XP") Then
                ' XP laptops get a whole fixed page in place of the mobile base, so nothing is
                ' appended.
                download_address = "http://support.amd.com/en-us/kb-articles/Pages/737-28041SupportforATIMobility.aspx"
            End If

            If OS.Contains("Vista") Then
                If x64_System Then
                    download_address += "Windows+Vista+-+64"
                Else
                    download_address += "Windows+Vista+-+32"
                End If
            End If

            If OS.Contains("Windows 7") Or OS.Contains("Windows 8") Then

                If x64_System Then
                    download_address += "Windows+7+-+64"
                Else
                    download_address += "Windows+7+-+32"
                End If

            End If
        End If

        Dim card_name As String = GetGraphicsCardName()
        ' A match here replaces whatever the first pass built, for laptops as well as desktops.
        If card_name.Contains("Radeon HD 4") Or card_name.Contains("Radeon HD 3") Or card_name.Contains("Radeon HD 2") Or card_name.Contains("Radeon HD Series AGP") Then
            download_address = "http://support.amd.com/en-us/download/desktop/legacy?product=legacy2&os="
            ' XP gets complete fixed addresses. A 64-bit laptop gets the same Professional/Home
            ' address as 32-bit XP, and only a 64-bit desktop gets the 64 one.
            If OS.Contains("XP") Then
                If x64_System Then
                    If is_laptop Then
                        download_address = "http://support.amd.com/en-us/download/desktop/legacy?product=legacy2&os=Windows%20XP%20-%20Professional/Home&RenderOnServer=true"
                    Else
                        download_address = "http://support.amd.com/en-us/download/desktop/legacy?product=legacy2&os=Windows%20XP%20-%2064&RenderOnServer=true"
                    End If
                Else
                    download_address = "http://support.amd.com/en-us/download/desktop/legacy?product=legacy2&os=Windows%20XP%20-%20Professional/Home&RenderOnServer=true"
                End If
            End If

            If OS.Contains("Vista") Then
                If x64_System Then
                    download_address += "Windows%20Vista%20-%2064"
                Else
                    download_address += "Windows%20Vista%20-%2032"
                End If
            End If

            ' Unlike the current-series pages, the legacy pages keep Windows 7 and 8 apart and
            ' encode spaces as %20 rather than +.
            If OS.Contains("Windows 7") Then
                If x64_System Then
                    download_address += "Windows%207%20-%2064"
                Else
                    download_address += "Windows%207%20-%2032"
                End If
            End If

            If OS.Contains("Windows 8") Then
                If x64_System Then
                    download_address += "Windows%208%20-%2064"
                Else
                    download_address += "Windows%208%20-%2032"
                End If
            End If

        End If

        ' The address is passed in, but AMD_routine downloads from the download_address field.
        AMD_routine(sender, e, download_address)

    End Sub

    ''' <summary>
    ''' Downloads the page, reads the latest revision and release date, and compares the revision
    ''' with the installed Catalyst_Version. It then sets the status, the tray icon and balloon, and
    ''' the download link. On one specific version pair it offers a registry correction.
    ''' </summary>
    Private Sub AMD_routine(sender As Object, e As EventArgs, down_url As String)
        Dim myCatVer() As String

        Dim web_client As New WebClient
        Dim page_text As String
        Dim latest_rel_date As Date
        Dim latest_rev As Decimal
        Dim version_length As Integer = 5
        If download_address.Contains("legacy") Then version_length = 4

        ' The version text starts 26 characters after the marker and is 5 characters long, or 4 on
        ' legacy pages; a shorter version such as 14.4 ends in the backslash before its closing
        ' quote, which is trimmed. If the marker is absent, IndexOf gives -1, so reading starts at
        ' index 25, and a Substring or Parse failure ends the check with the download message.
        ' Replacing "." with the culture separator lets "13.12" parse as 13.12 under a culture that
        ' uses a comma.
        Try
            page_text = web_client.DownloadString(download_address)
            latest_rev = Decimal.Parse(page_text.Substring(page_text.IndexOf("RevisionNumberOWSTEXT\") + 21 + 5, version_length).TrimEnd("\"c).Replace(".", decimal_separator))
            ' The 19 characters hold the date, a "T" and the 24-hour time. The T becomes a space to
            ' fit the pattern, and invariant culture keeps the parse the same in every locale.
            latest_rel_date = Date.ParseExact(page_text.Substring(page_text.IndexOf("ReleaseDateOWSDATE\") + 18 + 5, 19).Replace("T", " "), "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Catch oops As Exception
            ' On a download or parse failure it returns before touching Label_status, so the label
            ' keeps "Checking for updates...".
            ProgressBar_upd.Style = Windows.Forms.ProgressBarStyle.Continuous
            Me.Cursor = Windows.Forms.Cursors.Arrow
            MsgBox("Error downloading new version info. Configuring the app to run with admin rights or checking your Internet connection may fix the problem." & Microsoft.VisualBasic.vbCrLf & "Message: " & oops.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try
        ' The installed versions are read only after the page has parsed.
        myCatVer = GetMyCatalystVer()


        ' The comparison is part by part, as versions: "13.12" is newer than "13.9". If
        ' Catalyst_Version is missing, the default message text reaches Version and throws.
        If New Version(latest_rev.ToString.Replace(decimal_separator, ".")) > New Version(myCatVer(0)) Then
            ' Decimal keeps trailing zeros, so a parsed "13.10" turns back into "13.10" and gives
            ' Version minor 10, not 1. An equal version falls to the up-to-date branch.
            PictureBox_status.Image = My.Resources.Alert48
            Label_status.Text = "You must update your Catalyst drivers. Release date: " + latest_rel_date.ToShortDateString()
            If NotifyIcon_main.Visible Then
                ' Detached first, so that checks finding an update again while in the tray attach them
                ' once, and the one RemoveHandler on restore detaches them.
                RemoveHandler NotifyIcon_main.BalloonTipClicked, GoToDownload_handler
                RemoveHandler NotifyIcon_main.DoubleClick, check_driver_updates_handler
                RemoveHandler NotifyIcon_main.DoubleClick, load_installed_data_handler
                AddHandler NotifyIcon_main.BalloonTipClicked, GoToDownload_handler
                AddHandler NotifyIcon_main.DoubleClick, check_driver_updates_handler
                AddHandler NotifyIcon_main.DoubleClick, load_installed_data_handler

                NotifyIcon_main.Icon = My.Resources.GlobeWarning32
                ' The version is shown with "." whatever the culture, to match the published
                ' number.
                NotifyIcon_main.ShowBalloonTip(1000, My.Application.Info.Title, "There are updates for your graphics drivers available!" & Microsoft.VisualBasic.vbCrLf & "New version: " & latest_rev.ToString.Replace(decimal_separator, ".") & Microsoft.VisualBasic.vbCrLf & "Release date: " & latest_rel_date.ToShortDateString() & Microsoft.VisualBasic.vbCrLf & "Click here to download them.", ToolTipIcon.Warning)
                NotifyIcon_main.Text = "Update your graphics drivers!" & Microsoft.VisualBasic.vbCrLf & "New version: " & latest_rev.ToString.Replace(decimal_separator, ".")
            End If

            ' Only the two ToolStripMenuItem click handlers pass a menu item as sender. The
            ' startup thread and the timer pass the form, and the tray DoubleClick passes the
            ' icon, so those checks show no box.
            If sender.GetType().ToString() = "System.Windows.Forms.ToolStripMenuItem" Then
                Microsoft.VisualBasic.MsgBox("Finished driver check. New updates to your graphics card were found!" & Microsoft.VisualBasic.vbCrLf & "New version: " & latest_rev.ToString.Replace(decimal_separator, ".") & Microsoft.VisualBasic.vbCrLf & "Release date: " & latest_rel_date.ToString(), Microsoft.VisualBasic.vbExclamation, My.Application.Info.Title)
            End If
            Me.LinkLabel_download.Visible = True

            'This part of code is here just to fix a missing version fault in Catalyst 13.12 distribution
            ' We must check that the installed version of the drivers is 13.11 and CCC (AMD Catalyst) is 13.12
            If myCatVer(0) = "13.11" And (myCatVer(4).Substring(2, 5) = "13.12") Then
                If MsgBox("We have detected that although you have the Catalyst 13.12 drivers installed, the system still reports an earlier version." & Microsoft.VisualBasic.vbCrLf & "This is a known AMD bug of version 13.12." & Microsoft.VisualBasic.vbCrLf & Microsoft.VisualBasic.vbCrLf & "Do you want to fix the version number to the correct one?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question, "AMD did not update version number correctly") = MsgBoxResult.Yes Then
                    Try
                        Dim reg_key_driver_info As Microsoft.Win32.RegistryKey
                        ' Opening HKLM for writing needs administrator rights. Without them the
                        ' open or the write throws, and the catch below explains this.
                        reg_key_driver_info = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Class\{4d36e968-e325-11ce-bfc1-08002be10318}\0000", True)

                        reg_key_driver_info.SetValue("Catalyst_Version", "13.12")
                        Me.LinkLabel_download.Visible = False
                        ' Runs the whole check again with the same sender. It now reads "13.12",
                        ' so a menu-started recheck shows its result box again.
                        check_driver_updates(sender, e)
                    Catch ex As Exception

                        MsgBox("You must run this program as administrator to make the correction." & Microsoft.VisualBasic.vbCrLf & "Error: " & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "Not an Administrator")
                    End Try

                End If
            End If
        Else
            ' Taken when the latest revision is equal to or older than the installed one. The
            ' download link keeps the state it already had.
            PictureBox_status.Image = My.Resources.OK48
            Label_status.Text = "You have the latest version available."
            If Me.NotifyIcon_main.Visible Then
                NotifyIcon_main.Icon = My.Resources.GlobeCheck32
                NotifyIcon_main.Text = My.Application.Info.Title & Microsoft.VisualBasic.vbCrLf & "You have the latest drivers."
                If My.Settings.ShowDriversUpToDate Then
                    NotifyIcon_main.ShowBalloonTip(500, My.Application.Info.Title, "You have the latest graphics drivers available.", ToolTipIcon.Info)
                End If
            End If
            If sender.GetType().ToString() = "System.Windows.Forms.ToolStripMenuItem" Then
                Microsoft.VisualBasic.MsgBox("Finished driver check. No new updates to your graphics card were found.", Microsoft.VisualBasic.vbInformation, My.Application.Info.Title)
            End If

        End If
        ' Set on both branches, with "." for the same reason as in the balloon text.
        Label_latest_ver.Text = "Latest version available: " + latest_rev.ToString.Replace(decimal_separator, ".")

        ProgressBar_upd.Style = Windows.Forms.ProgressBarStyle.Continuous
        Me.Cursor = Windows.Forms.Cursors.Arrow
        ProgressBar_upd.Visible = True
        ' The bar is full and continuous to mark the check as finished.
        ProgressBar_upd.Value = 100

        'release resources
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Fills the installed-version label and info box from GetMyCatalystVer and the WMI card name.
    ''' When called off the UI thread it posts itself back first. It is also attached as
    ''' load_installed_data_handler to the tray DoubleClick, through relaxed delegate conversion.
    ''' </summary>
    Private Sub load_installed_data()
        If Me.InvokeRequired Then
            Me.BeginInvoke(New load_installed_dataDelegate(AddressOf load_installed_data))
        Else
            Dim myCatVer() As String
            myCatVer = GetMyCatalystVer()
            Label_installed_ver.Text = "Your installed Catalyst version: " + myCatVer(0)
            TextBox_info.Text = "Manufacturer: " + myCatVer(3) + _
                Microsoft.VisualBasic.vbCrLf + "Graphics Card: " + GetGraphicsCardName() + _
                Microsoft.VisualBasic.vbCrLf + "Catalyst Control Center version: " + myCatVer(4) + _
               Microsoft.VisualBasic.vbCrLf + "Driver version: " + myCatVer(1) + _
               Microsoft.VisualBasic.vbCrLf + "Driver date: " + myCatVer(2)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the Run registry value in step with the AutoStart setting. DeleteValue with False does
    ''' not throw when the value is already gone. Turning autostart off also disables the app-update
    ''' toggle, matching Load.
    ''' </summary>
    Private Sub ToolStripMenuItem_upd_drv_at_start_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_upd_drv_at_start.Click
        If Me.ToolStripMenuItem_upd_drv_at_start.CheckState = Windows.Forms.CheckState.Checked Then
            My.Settings.AutoStart = True
            Me.ToolStripMenuItem_check_for_app_updates.Enabled = True
            Dim reg_key_run As Microsoft.Win32.RegistryKey
            reg_key_run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

            reg_key_run.SetValue("AutoGraphicsUpdater", My.Application.Info.DirectoryPath & "\AutoGraphicsUpdater.exe /autorun")
        Else
            My.Settings.AutoStart = False
            Me.ToolStripMenuItem_check_for_app_updates.Enabled = False
            Dim reg_key_run As Microsoft.Win32.RegistryKey
            reg_key_run = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)

            reg_key_run.DeleteValue("AutoGraphicsUpdater", False)
        End If
        My.Settings.Save()
    End Sub

    Private Sub ToolStripMenuItem_check_for_app_updates_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_check_for_app_updates.Click
        If Me.ToolStripMenuItem_check_for_app_updates.CheckState = Windows.Forms.CheckState.Checked Then
            My.Settings.AutoUpdate = True
        Else
            My.Settings.AutoUpdate = False
        End If
        My.Settings.Save()
    End Sub


    ''' <summary>
    ''' A y offset of Height places the menu just below the button.
    ''' </summary>
    Private Sub Button_settings_Click(sender As Object, e As EventArgs) Handles Button_settings.Click
        ContextMenuStrip_settings.Show(Button_settings, 0, Button_settings.Height)
    End Sub

    ''' <summary>
    ''' Setting WindowState to Normal raises Resize, whose else branch detaches the tray handlers
    ''' that AMD_routine attached.
    ''' </summary>
    Private Sub NotifyIcon_main_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon_main.MouseDoubleClick
        NotifyIcon_main.Visible = False
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Minimizing moves the window to the tray and trims memory. Any other state detaches the three
    ''' tray handlers. RemoveHandler does nothing when a delegate is not attached, so this is
    ''' harmless when no update was found.
    ''' </summary>
    Private Sub Form_main_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
            Me.NotifyIcon_main.Visible = True
            NotifyIcon_main.Icon = My.Resources.GlobeRun32
            NotifyIcon_main.Text = My.Application.Info.Title
            If My.Settings.ShowCheckingMsg Then
                NotifyIcon_main.ShowBalloonTip(500, My.Application.Info.Title, "Watching for graphics drivers updates in the background. Checking every " + My.Settings.DrvUpdInterval.ToString + " hours.", ToolTipIcon.Info)
            End If

            MinimizeFootprint()
        Else
            RemoveHandler NotifyIcon_main.BalloonTipClicked, GoToDownload_handler
            RemoveHandler NotifyIcon_main.DoubleClick, check_driver_updates_handler
            RemoveHandler NotifyIcon_main.DoubleClick, load_installed_data_handler
        End If
    End Sub

    ''' <summary>
    ''' Builds a read-only list window at run time and shows it modally, centred on this form.
    ''' </summary>
    Private Sub Button_support_Click(sender As Object, e As EventArgs) Handles Button_support.Click
        'create a new form object at run time
        Dim support_form As New Form
        support_form.Height = 700
        support_form.Width = 450
        support_form.ShowInTaskbar = False
        support_form.MinimizeBox = False
        support_form.StartPosition = FormStartPosition.CenterParent
        support_form.Icon = AboutBox_TorriLin.Icon
        support_form.MaximizeBox = False
        support_form.Text = "List of supported graphics products"

        Dim txt_box As New TextBox
        txt_box.Multiline = True
        txt_box.ReadOnly = True
        txt_box.ScrollBars = ScrollBars.Horizontal
        txt_box.Cursor = Cursors.Arrow
        txt_box.Dock = DockStyle.Fill

        txt_box.Text = "AMD Desktop/APU products supported:" + _
            vbCrLf + _
            vbCrLf + _
            "AMD Radeon™ R9 290/280/270 Series" + vbCrLf _
            + "AMD Radeon R7 260/250/240 Series" + vbCrLf _
            + "AMD Radeon™" + ChrW(8203) + " HD 7900/7800/7700/7300 Series" + ChrW(8203) + vbCrLf _
            + "AMD Radeon HD 7660D/7560D Series" + vbCrLf _
            + "AMD Radeon HD 6900/6800/6700/6600/6500/6300/6200 Series" + vbCrLf _
            + "AMD Radeon HD 6550D/6530D/6410D/6370D/6310D Series" + vbCrLf _
            + "ATI Radeon HD 5900/5800/5700/5600/5500/5400 Series" + vbCrLf _
            + vbCrLf _
            + "AMD Mobility products supported:" + vbCrLf _
            + vbCrLf _
            + "AMD Mobility Radeon™ HD 8000M/7000M Series" + vbCrLf _
            + "AMD Mobility Radeon HD 6900M/6800M/6300M/6300/6200 Series" + vbCrLf _
            + "AMD Mobility  Radeon HD 5800/5700/5600/5400/5100 Series" + vbCrLf _
            + "AMD Radeon HD 6620G/6520G/6480G/6380G/6310G/6250G Series" + vbCrLf _
            + "AMD PowerXpress™ enabled notebooks using AMD chipsets" + vbCrLf _
            + vbCrLf _
            + "AMD Legacy products supported:" + vbCrLf _
            + vbCrLf _
            + "AMD Radeon HD 4000/3000/2000 Series" + vbCrLf _
            + "AMD Radeon HD Series AGP" + vbCrLf _
            + "AMD Mobility Radeon HD 4000/3000/2000 Series"

        txt_box.TabStop = False
        support_form.Controls.Add(txt_box)
        support_form.ShowDialog()


    End Sub

    ''' <summary>
    ''' Passes True here, while Load's automatic call passes False.
    ''' </summary>
    Private Sub ToolStripMenuItem_upd_now_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_upd_now.Click
        Updating.CheckForUpdates(True)
    End Sub

    ''' <summary>
    ''' Passing the menu item as sender makes AMD_routine show a finish message box.
    ''' </summary>
    Private Sub ToolStripMenuItem_driver_check_now_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_driver_check_now.Click
        check_driver_updates(sender, e)
    End Sub

    Private Sub ToolStripMenuItem_exit_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_exit.Click
        End
    End Sub

    ''' <summary>
    ''' Same restore steps as a double-click on the tray icon.
    ''' </summary>
    Private Sub ToolStripMenuItem_open_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_open.Click
        NotifyIcon_main.Visible = False
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ToolStripMenuItem_drv_upd_now_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_drv_upd_now.Click
        check_driver_updates(sender, e)
    End Sub

    ''' <summary>
    ''' Accepts 0 to 595. For example, "600" passes Integer.Parse but throws on the cap, "-1" passes
    ''' the cap but UInt16.Parse overflows, and "abc" fails to parse. All three reach the catch. 595
    ''' hours is 2,142,000,000 ms, which fits the Int32 timer interval.
    ''' </summary>
    Private Sub ToolStripComboBox_drv_upd_interval_TextChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox_drv_upd_interval.TextChanged
        Dim interval_hours As Integer
        Try
            interval_hours = Integer.Parse(Me.ToolStripComboBox_drv_upd_interval.Text)
            If interval_hours > 595 Then
                Throw New ArgumentException("Exception Occured")
            Else
                My.Settings.DrvUpdInterval = UInt16.Parse(Me.ToolStripComboBox_drv_upd_interval.Text)
                My.Settings.Save()

            End If
        Catch ex As Exception
            ContextMenuStrip_settings.Hide()
            MsgBox("Please enter a number between 0 and 595.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            ' Restores the saved value, which raises TextChanged again with a number that parses.
            Me.ToolStripComboBox_drv_upd_interval.Text = My.Settings.DrvUpdInterval.ToString
        End Try
    End Sub

    ''' <summary>
    ''' Ticks arrive on the UI thread, so the check runs directly. Me as sender keeps it silent
    ''' unless its state changes.
    ''' </summary>
    Private Sub Timer_main_Tick(sender As Object, e As EventArgs) Handles Timer_main.Tick
        check_driver_updates(Me, e)
        GC.Collect()
        MinimizeFootprint()
    End Sub

    ''' <summary>
    ''' Read by check_driver_updates before showing the "checking" balloon, and by Resize.
    ''' </summary>
    Private Sub ToolStripMenuItem_notif_progress_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_notif_progress.Click
        If Me.ToolStripMenuItem_notif_progress.CheckState = Windows.Forms.CheckState.Checked Then
            My.Settings.ShowCheckingMsg = True
        Else
            My.Settings.ShowCheckingMsg = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Read only on the up-to-date branch, for the tray balloon.
    ''' </summary>
    Private Sub ToolStripMenuItem_notif_uptodate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_notif_uptodate.Click
        If Me.ToolStripMenuItem_notif_uptodate.CheckState = Windows.Forms.CheckState.Checked Then
            My.Settings.ShowDriversUpToDate = True
        Else
            My.Settings.ShowDriversUpToDate = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The InputBox string is converted to Integer on assignment. Cancel or non-numeric text makes
    ''' the conversion throw into the catch. Because False converts to 0, an entry of 0 is ignored.
    ''' In the catch, OkCancel (1) plus YesNo (4) add up to RetryCancel (5), so the dialog offers
    ''' Retry, which calls this handler again.
    ''' </summary>
    Private Sub ToolStripMenuItem_bootdelay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem_bootdelay.Click
        Dim newval As Integer
        Try
            newval = InputBox("Please enter a new startup check delay (in seconds):", "Enter new startup check delay")
            If newval <> False Then
                My.Settings.BootDelay = newval
                My.Settings.Save()
                Me.ToolStripMenuItem_bootdelay.Text = "Delay until check at boot: " & My.Settings.BootDelay.ToString & " sec"
            End If
        Catch oops As Exception
            If MsgBox(If(oops.InnerException, oops).Message & vbCrLf & "Please type a valid integer number (e.g. 60)", MsgBoxStyle.OkCancel + MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Retry Then
                ToolStripMenuItem_bootdelay_Click(sender, e)
            End If
        End Try
    End Sub

End Class
