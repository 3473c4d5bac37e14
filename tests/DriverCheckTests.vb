''' <summary>The driver check, run by Timer_main as it runs in the background, through Form_main.</summary>
Public Class DriverCheckTests

    <Fact>
    Public Sub OlderInstalled_TellsToUpdateAndShowsTheDownloadLink()
        ' StartMainForm waits until the check at start has filled the progress bar and the
        ' information box. The timer check below is therefore a second check on a settled form.
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' The three outputs are blanked first, so the asserts can pass only if the tick's
            ' check writes them again. With 13.11 installed and 13.12 served, it must show the
            ' update text and the link.
            form.Label_status.Text = ""
            form.Label_latest_ver.Text = ""
            form.LinkLabel_download.Visible = False
            CheckOnTimer(form)
            Assert.StartsWith("You must update your Catalyst drivers. Release date: ", form.Label_status.Text)
            Assert.Equal("Latest version available: 13.12", form.Label_latest_ver.Text)
            Assert.True(form.LinkLabel_download.Visible)
            ' A check from the timer must show no closing box. Only the menu check in the next
            ' test ends with the finished message.
            Assert.Empty(dialogs.Seen.Where(Function(seen) seen.Contains("Finished driver check")))
        End Using
    End Sub

    <Fact>
    Public Sub CheckFromTheMenu_ClosesWithTheUpdateFoundBox()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Dialogs from the check at start are dropped, so Single sees only the box of the menu
            ' check.
            dialogs.Seen.Clear()
            form.ToolStripMenuItem_driver_check_now.PerformClick()
            Assert.Contains("Finished driver check. New updates to your graphics card were found!" & vbCrLf & "New version: 13.12", dialogs.Seen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub SameInstalled_SaysLatest_139IsOlderThan1312()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' SetAdapterValue hands back the old value, which is kept so Finally can put it back
            ' even when an assert fails.
            Dim installed As String = SetAdapterValue("Catalyst_Version", "13.12")
            Try
                CheckOnTimer(form)
                Assert.Equal("You have the latest version available.", form.Label_status.Text)
                Assert.Equal("Latest version available: 13.12", form.Label_latest_ver.Text)

                ' As decimals, 13.9 would be above 13.12, yet the assert below needs the check to
                ' call it older. That holds only if the parts after the dot are compared as 9
                ' against 12.
                SetAdapterValue("Catalyst_Version", "13.9")
                CheckOnTimer(form)
                Assert.StartsWith("You must update your Catalyst drivers.", form.Label_status.Text)
            Finally
                SetAdapterValue("Catalyst_Version", installed)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Catalyst1311WithCcc1312_FixesTheVersionAndChecksAgain()
        ' Yes answers the box that offers to fix the version number. The APM key is opened
        ' writable so the test can set the Control Center version it wants.
        Using dialogs As New Dialogs("Yes"), form As Form_main = StartMainForm(),
              apm As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\ATI\ACE\Settings\APM", True)
            Dim ccc As String = apm.GetValue("LastImportedVersion").ToString
            ' This Control Center version, together with the installed Catalyst 13.11, is the pair
            ' that makes the check report a wrongly numbered release, as the assert below expects.
            apm.SetValue("LastImportedVersion", "2013.1206.1603.28764")
            Try
                dialogs.Seen.Clear()
                CheckOnTimer(form)
                Assert.Contains("AMD did not update version number correctly", dialogs.Seen.Single())
                Assert.Equal("You have the latest version available.", form.Label_status.Text)
                ' Swapping the value back returns what the check left there. Getting 13.12 proves
                ' that the Yes answer rewrote Catalyst_Version before the check ran again.
                Assert.Equal("13.12", SetAdapterValue("Catalyst_Version", "13.11"))
            Finally
                apm.SetValue("LastImportedVersion", ccc)
                ' Sets 13.11 again for the case where an assert failed before the swap above ran.
                SetAdapterValue("Catalyst_Version", "13.11")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InTheTray_UpdateFoundWarnsAndOpenRestores()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Minimizing sends the form to the tray. Pump waits for the icon because that change
            ' goes through the message loop.
            form.WindowState = FormWindowState.Minimized
            Pump(Function() form.NotifyIcon_main.Visible)
            Assert.True(form.NotifyIcon_main.Visible)
            Assert.False(form.ShowInTaskbar)

            CheckOnTimer(form)
            ' While the form is minimized, a found update is told through the tray icon's text
            ' instead of the labels.
            Assert.Equal("Update your graphics drivers!" & vbCrLf & "New version: 13.12", form.NotifyIcon_main.Text)

            form.ToolStripMenuItem_open.PerformClick()
            Assert.False(form.NotifyIcon_main.Visible)
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using
    End Sub

    <Fact>
    Public Sub LegacyCard_ReadsTheLegacyPage()
        ' The card name is changed before the form starts, since the check at start already reads
        ' it. A Radeon HD 4600 is sent to the legacy page, whose newest release, 13.1, counts here
        ' as up to date.
        Dim card As String = SetAdapterValue("DriverDesc", "ATI Radeon HD 4600 Series")
        Try
            Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
                Assert.Equal("Latest version available: 13.1", form.Label_latest_ver.Text)
                Assert.Equal("You have the latest version available.", form.Label_status.Text)

                ' The check reads OS and x64_System on each run, so setting them before a tick
                ' changes the download address it builds. Windows 8 on 64 bits gives the Windows 8
                ' - 64 legacy page.
                form.OS = "Microsoft Windows 8 Pro"
                form.x64_System = True
                CheckOnTimer(form)
                Assert.Equal("http://support.amd.com/en-us/download/desktop/legacy?product=legacy2&os=Windows%208%20-%2064", form.download_address)
            End Using
        Finally
            SetAdapterValue("DriverDesc", card)
        End Try
    End Sub

    <Fact>
    Public Sub DownloadAddress_FollowsOsAndDesktopOrLaptop()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Each tuple holds the OS caption, 64-bit, laptop and the expected address. XP takes
            ' no bitness, a laptop goes to the mobile page, and Windows 8 on a 64-bit laptop is
            ' sent to the Windows 7 - 64 mobile page.
            For Each pc In {("Microsoft Windows 7 Professional", True, False, "http://support.amd.com/en-us/download/desktop?os=Windows+7+-+64"),
                            ("Microsoft Windows XP Professional", False, False, "http://support.amd.com/en-us/download/desktop?os=Windows+XP+-+Professional/Home"),
                            ("Microsoft Windows Vista Home Premium", False, True, "http://support.amd.com/en-us/download/mobile?os=Windows+Vista+-+32"),
                            ("Microsoft Windows 8 Pro", True, True, "http://support.amd.com/en-us/download/mobile?os=Windows+7+-+64")}
                form.OS = pc.Item1
                form.x64_System = pc.Item2
                form.is_laptop = pc.Item3
                CheckOnTimer(form)
                Assert.Equal(pc.Item4, form.download_address)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub NoPingAnswer_SaysNotConnected()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            ' Pings are turned off through the kernel setting so the check finds no connection.
            ' They are restored in Finally, before the asserts, so a failing assert still leaves
            ' the machine answering.
            AnswerPings(False)
            Try
                CheckOnTimer(form)
            Finally
                AnswerPings(True)
            End Try
            Assert.Equal("You are not connected to the internet", form.Label_status.Text)
            ' With no connection, the latest-version label is emptied rather than left at 13.12
            ' from the check at start.
            Assert.Equal("", form.Label_latest_ver.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PageUnreachable_ShowsTheError()
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            Dim pages As String = Served("en-us/download/desktop")
            IO.Directory.Move(pages, pages & ".away")
            Try
                dialogs.Seen.Clear()
                CheckOnTimer(form)
            Finally
                IO.Directory.Move(pages & ".away", pages)
            End Try
            Assert.Contains("Error downloading new version info.", dialogs.Seen.Single())
        End Using
    End Sub

    <Fact>
    Public Sub PageReading_AfternoonReleaseFourCharacterVersionAndMissingMarker()
        Dim page As String = Served("en-us/download/desktop/index.html")
        Dim served_page As String = IO.File.ReadAllText(page)
        Using dialogs As New Dialogs(), form As Form_main = StartMainForm()
            Try
                ' 14.4 has one digit fewer after the dot than 13.12, and T13: puts the release
                ' time in the afternoon. The expected status keeps the release date of the served
                ' midnight time, so an afternoon time must not shift the shown date.
                IO.File.WriteAllText(page, served_page.Replace("13.12", "14.4").Replace("T00:", "T13:"))
                CheckOnTimer(form)
                Assert.Equal("Latest version available: 14.4", form.Label_latest_ver.Text)
                Assert.Equal("You must update your Catalyst drivers. Release date: " & New Date(2013, 12, 18).ToShortDateString(), form.Label_status.Text)

                ' Without the RevisionNumberOWSTEXT marker, the check cannot find the version on
                ' the page and shows the download error box instead.
                IO.File.WriteAllText(page, served_page.Replace("RevisionNumberOWSTEXT", "Revision"))
                dialogs.Seen.Clear()
                CheckOnTimer(form)
                Assert.Contains("Error downloading new version info.", dialogs.Seen.Single())
            Finally
                IO.File.WriteAllText(page, served_page)
            End Try
        End Using
    End Sub
End Class
