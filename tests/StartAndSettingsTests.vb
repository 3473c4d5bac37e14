Imports AutoGraphicsUpdater.My

''' <summary>The start, the Settings menu and the About box, through Form_main.</summary>
Public Class StartAndSettingsTests

    ''' <summary>
    ''' Reload reads the settings back from where they are stored, so the asserts see what a click
    ''' saved and not only what is in memory.
    ''' </summary>
    Private Shared Function Saved() As MySettings
        MySettings.Default.Reload()
        Return MySettings.Default
    End Function

    <Fact>
    Public Sub Start_ShowsInstalledVersionAndDriverInformation()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            Assert.Equal("Your installed Catalyst version: 13.11", form.Label_installed_ver.Text)
            Assert.Equal({"Manufacturer: Advanced Micro Devices, Inc.", "Graphics Card: AMD Radeon HD 7800 Series",
                          "Catalyst Control Center version: 2013.1111.1829.33208", "Driver version: 13.250.18.0",
                          "Driver date: 11-12-2013"}, form.TextBox_info.Lines)
        End Using

        ' With the APM key gone, the Control Center version cannot be read. The start must still
        ' fill the other lines and find the latest version.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\ATI\ACE\Settings\APM")
        Try
            Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
                Assert.Contains("Catalyst Control Center version: Unable to get CCC version", form.TextBox_info.Lines)
                Assert.Equal("Latest version available: 13.12", form.Label_latest_ver.Text)
            End Using
        Finally
            ' Recreates the key with the version the first half of the test expects, so later
            ' tests see the same registry.
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\ATI\ACE\Settings\APM").SetValue("LastImportedVersion", "2013.1111.1829.33208")
        End Try
    End Sub

    <Fact>
    Public Sub StartupItem_SavesAutoStartAndWritesOrDeletesTheRunValue()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm(),
              run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)
            ' AutoStart starts on, so the first click turns it off. The Run value is removed and
            ' the program update item is disabled with it, and the second click restores all
            ' three.
            form.ToolStripMenuItem_upd_drv_at_start.PerformClick()
            Assert.False(Saved().AutoStart)
            Assert.Null(run.GetValue("AutoGraphicsUpdater"))
            Assert.False(form.ToolStripMenuItem_check_for_app_updates.Enabled)

            form.ToolStripMenuItem_upd_drv_at_start.PerformClick()
            Assert.True(Saved().AutoStart)
            ' The Run entry starts the exe in the application folder with the /autorun argument.
            Assert.Equal(Global.AutoGraphicsUpdater.My.Application.Info.DirectoryPath & "\AutoGraphicsUpdater.exe /autorun", run.GetValue("AutoGraphicsUpdater"))
            Assert.True(form.ToolStripMenuItem_check_for_app_updates.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub UpdateAndNotificationItems_SaveTheirSettings()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Each pair is a menu item and the setting it saves. All start on, so one click must
            ' save False and a second click True.
            For Each item In {(form.ToolStripMenuItem_check_for_app_updates, "AutoUpdate"),
                              (form.ToolStripMenuItem_notif_progress, "ShowCheckingMsg"),
                              (form.ToolStripMenuItem_notif_uptodate, "ShowDriversUpToDate")}
                item.Item1.PerformClick()
                Assert.False(Saved()(item.Item2), item.Item2)
                item.Item1.PerformClick()
                Assert.True(Saved()(item.Item2), item.Item2)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Interval_Takes0To595AndRefuses596()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Setting the combo box text saves at once; 0 and 595 are the two ends of the accepted
            ' range.
            form.ToolStripComboBox_drv_upd_interval.Text = "0"
            Assert.Equal(0US, Saved().DrvUpdInterval)
            form.ToolStripComboBox_drv_upd_interval.Text = "595"
            Assert.Equal(595US, Saved().DrvUpdInterval)

            dialogs.Seen.Clear()
            ' 596 is one past the top. A box must explain the range, the saved value must stay
            ' 595, and the text must be put back to 595.
            form.ToolStripComboBox_drv_upd_interval.Text = "596"
            Assert.Contains(dialogs.Seen, Function(seen) seen.Contains("Please enter a number between 0 and 595."))
            Assert.Equal(595US, Saved().DrvUpdInterval)
            Assert.Equal("595", form.ToolStripComboBox_drv_upd_interval.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BootDelayItem_SavesTheDelayTyped()
        ' The Dialogs helper types 30 into the input box and presses OK. The menu item's text must
        ' then show the saved delay.
        Using dialogs As New Dialogs(input:="30"), form As Form_main = StartMainForm()
            form.ToolStripMenuItem_bootdelay.PerformClick()
            Assert.Equal(30, Saved().BootDelay)
            Assert.Equal("Delay until check at boot: 30 sec", form.ToolStripMenuItem_bootdelay.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BootDelayItem_RefusesTextThatIsNoNumber()
        ' "soon" is typed into the input box. The last dialog seen must be the number error, and
        ' the saved delay must not change.
        Using dialogs As New Dialogs("Cancel", "soon"), form As Form_main = StartMainForm()
            Dim delay As Integer = Saved().BootDelay
            dialogs.Seen.Clear()
            form.ToolStripMenuItem_bootdelay.PerformClick()
            Assert.Contains("Please type a valid integer number (e.g. 60)", dialogs.Seen.Last())
            Assert.Equal(delay, Saved().BootDelay)
        End Using
    End Sub

    <Fact>
    Public Sub Support_ListsTheSupportedCards()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            dialogs.Seen.Clear()
            form.Button_support.PerformClick()
            ' Dialogs joins each dialog's caption, message and other texts with |. Part 0 is the
            ' caption and part 1 the message, which is split below into one card per line.
            Dim support As String() = dialogs.Seen.Single().Split("|"c)
            Assert.Equal("List of supported graphics products", support(0))
            Assert.Contains("AMD Radeon HD 7660D/7560D Series", support(1).Split({vbCrLf}, StringSplitOptions.None))
        End Using
    End Sub

    <Fact>
    Public Sub F1Help_ExplainsRunningAsAdministrator()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            dialogs.Seen.Clear()
            ' OnHelpRequested is protected, so it is called through reflection in place of
            ' pressing F1 on the form.
            GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {New HelpEventArgs(Drawing.Point.Empty)})
            Assert.StartsWith("Help on Admin priviledges|To run this program as an Administrator", dialogs.Seen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheAssemblyInformation()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            dialogs.Seen.Clear()
            form.Button_about.PerformClick()
            ' The About box has no message field, so after the caption come the texts of its
            ' controls, each expected entry being searched among them.
            Dim about As String() = dialogs.Seen.Single().Split("|"c)
            Assert.Equal("About Automatic graphics driver updater", about(0))
            For Each shown In {"Automatic graphics driver updater", "Version: 1.0.0.0", "TorriLin", "Copyright © TorriLin"}
                Assert.Contains(shown, about)
            Next
        End Using
    End Sub
End Class
