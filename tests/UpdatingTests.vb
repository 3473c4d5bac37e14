''' <summary>The program update check, through Updating with the maker's version file served.</summary>
Public Class UpdatingTests

    ''' <summary>
    ''' Writes the given release into the served version file, or deletes the file when release is
    ''' Nothing so the download fails. It then runs the check and restores the file in Finally.
    ''' Answering No declines the download page, so no browser is started.
    ''' </summary>
    Private Shared Function CheckWithRelease(ByVal release As String, ByVal show_all As Boolean) As List(Of String)
        Dim file As String = Served("autographicsupdater/version.txt")
        Dim served_release As String = IO.File.ReadAllText(file)
        If release Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, release)
        Try
            Using dialogs As New Dialogs("No")
                Updating.CheckForUpdates(show_all)
                Return dialogs.Seen
            End Using
        Finally
            IO.File.WriteAllText(file, served_release)
        End Try
    End Function

    <Fact>
    Public Sub NewerRelease_IsOfferedAtStart()
        Assert.Contains("New version: 1.0.1.0", CheckWithRelease("1.0.1.0", False).Single())
    End Sub

    <Fact>
    Public Sub SameRelease_FromTheMenu_SaysNewest()
        Assert.Contains("You have the latest version", CheckWithRelease("1.0.0.0", True).Single())
    End Sub

    <Fact>
    Public Sub SameRelease_AtStart_SaysNothing()
        Assert.Empty(CheckWithRelease("1.0.0.0", False))
    End Sub

    <Fact>
    Public Sub SiteUnreachable_FromTheMenu_ShowsTheError()
        Assert.Contains("Error downloading new version info.", CheckWithRelease(Nothing, True).Single())
    End Sub

    <Fact>
    Public Sub SiteUnreachable_AtStart_SaysNothing()
        Assert.Empty(CheckWithRelease(Nothing, False))
    End Sub
End Class
