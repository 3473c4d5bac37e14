''' <summary>
''' An About dialog that fills its labels, logo and description box from the running application's
''' assembly information when it loads. It also offers buttons to close, to open the vendor site,
''' and to show version history. The history button opens a History.txt file next to the executable
''' with its default program if that file exists. Otherwise it builds a modal, read-only text window
''' showing the Changes setting.
''' </summary>
Public Class AboutBox_TorriLin
    Private Sub AboutBox_TorriLin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Initialize all of the text displayed on the About Box.
        Label_Title.Text = My.Application.Info.Title
        Label_Author.Text = My.Application.Info.CompanyName
        Label_version.Text = "Version: " & My.Application.Info.Version.ToString
        Label_copyright.Text = My.Application.Info.Copyright
        LinkLabel_Site.Text = "Visit Vendor.example"
        Me.Text = "About " & My.Application.Info.Title

        PictureBox_Logo.Image = My.Resources.GlobeRun256


        ' WorkingSet is in bytes, so dividing by 1024 twice gives megabytes, rounded to two
        ' places; for example, 52428800 bytes shows as 50MB.
        RichTextBox_Descr.Text = "Memory used: " & Math.Round((My.Application.Info.WorkingSet / 1024) / 1024, 2) & "MB" & vbCrLf & vbCrLf & "Warning: This computer program is protected by copyright law and international treaties. Unauthorized reproduction or distribution of this program, or any portion of it, may result in severe civil and criminal penalties, and will be prosecuted to the maximum extent possible under the law." & vbCrLf & vbCrLf & "Microsoft .NET Framework version used: " & Environment.Version.ToString & vbCrLf & vbCrLf & "Assemlies loaded:"

        ' Assembly names are collected into one string, one per line, and appended to the box in a
        ' single assignment.
        Dim s As String = ""
        For Each a As Reflection.Assembly In My.Application.Info.LoadedAssemblies
            s &= vbCrLf & a.FullName
        Next
        RichTextBox_Descr.Text &= s


    End Sub

    Private Sub LinkLabel_Site_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_Site.LinkClicked
        ' The URL is handed to Process.Start, which on .NET Framework opens it through the shell's
        ' default handler.
        System.Diagnostics.Process.Start("http://vendor.example")
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

    Private Sub Button_Info_Click(sender As Object, e As EventArgs) Handles Button_Info.Click
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\History.txt") Then
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath & "\History.txt")

        Else
            'Create your form.
            Dim infoForm As New Form
            infoForm.Text = "App Version History"
            infoForm.Height = 600
            infoForm.Width = 400
            infoForm.ShowInTaskbar = False
            infoForm.SizeGripStyle = Windows.Forms.SizeGripStyle.Hide
            infoForm.MinimizeBox = False
            ' With the control box hidden, the title bar has no close button, so the OK button's
            ' handler is the way to dismiss the window.
            infoForm.ControlBox = False
            infoForm.StartPosition = FormStartPosition.CenterParent

            'Create your Ok button.
            Dim okButton As New Button
            Dim boxInfo As New TextBox
            With boxInfo
                .TabIndex = 1
                .TabStop = False
                .Dock = Windows.Forms.DockStyle.Fill
                .ReadOnly = True
                .Cursor = Windows.Forms.Cursors.Default
                .Multiline = True
                .Text = My.Settings.Changes
                ' Selecting nothing at position 0 keeps the text from showing as highlighted and
                ' leaves the view at the top.
                .Select(0, 0)
                .ScrollBars = Windows.Forms.ScrollBars.Both

            End With
            With okButton
                .Text = "OK"
                .Dock = Windows.Forms.DockStyle.Bottom
                .TabIndex = 0
                'Add the button to your form.
                infoForm.Controls.Add(boxInfo)
                ' The fill box is added before the bottom-docked button so the button docks first
                ' and the box fills only the space left over. Reversing the order would let the
                ' box cover the button.
                infoForm.Controls.Add(okButton)
                'Add an event handler.
                AddHandler .Click, Sub() infoForm.Close()
            End With

            'Show your form.

            infoForm.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after the dialog returns.
            infoForm.Dispose()
        End If
    End Sub

End Class
