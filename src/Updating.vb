''' <summary>
''' Checks the maker's site for a newer release of this program. The site holds the newest
''' release's version, such as 1.0.1.0, in one plain text file.
''' </summary>
Module Updating
    Private Const version_address As String = "http://www.torrilin.com/autographicsupdater/version.txt"
    Private Const download_page As String = "http://www.torrilin.com"

    ''' <summary>
    ''' A newer release is always offered. With show_all False (the check at start) nothing else
    ''' is said; with True (the menu item) the newest version and a failed download are told too.
    ''' </summary>
    Public Sub CheckForUpdates(ByVal show_all As Boolean)
        Dim web_client As New Net.WebClient
        Dim latest_ver As Version
        Try
            latest_ver = New Version(web_client.DownloadString(version_address).Trim())
        Catch oops As Exception
            If show_all Then
                MsgBox("Error downloading new version info. Configuring the app to run with admin rights or checking your Internet connection may fix the problem." & vbCrLf & "Message: " & oops.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
            Exit Sub
        End Try

        If latest_ver > My.Application.Info.Version Then
            If MsgBox("A new version of " & My.Application.Info.Title & " is available." & vbCrLf & "New version: " & latest_ver.ToString & vbCrLf & vbCrLf & "Do you want to go to the download page?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, My.Application.Info.Title) = MsgBoxResult.Yes Then
                System.Diagnostics.Process.Start(download_page)
            End If
        ElseIf show_all Then
            MsgBox("You have the latest version of " & My.Application.Info.Title & "." & vbCrLf & "Version: " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, My.Application.Info.Title)
        End If
    End Sub
End Module
