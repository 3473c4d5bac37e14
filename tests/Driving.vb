Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as its start and its timer do, on the test's thread, and changes the PC and
''' the pages of the stand-ins (stubs/sandbox.sh) that a test needs changed.
''' </summary>
Friend Module Driving
    Friend Const AdapterKey As String = "SYSTEM\CurrentControlSet\Control\Class\{4d36e968-e325-11ce-bfc1-08002be10318}\0000"

    Friend Sub Pump(ByVal done As Func(Of Boolean))
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do Until done()
            If waited.Elapsed.TotalSeconds > 30 Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Makes and shows the main form as My.MyApplication does, and waits for the check at start.</summary>
    Friend Function StartMainForm() As Form_main
        Dim form As New Form_main
        Dim window_made As IntPtr = form.Handle
        form.Show()
        Pump(Function() form.ProgressBar_upd.Value = 100 AndAlso form.TextBox_info.Text.StartsWith("Manufacturer"))
        Return form
    End Function

    ''' <summary>Lets Timer_main tick once; its check runs inside the tick.</summary>
    Friend Sub CheckOnTimer(ByVal form As Form_main)
        Dim ticked As Boolean = False
        AddHandler form.Timer_main.Tick, Sub()
                                             form.Timer_main.Stop()
                                             ticked = True
                                         End Sub
        form.Timer_main.Interval = 1
        form.Timer_main.Start()
        Pump(Function() ticked)
    End Sub

    ''' <summary>Sets a value of the display adapter's class key and gives back the old one.</summary>
    Friend Function SetAdapterValue(ByVal name As String, ByVal value As String) As String
        Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(AdapterKey, True)
            Dim old As String = key.GetValue(name).ToString
            key.SetValue(name, value)
            Return old
        End Using
    End Function

    ''' <summary>A file of the pages that the stand-in web server serves.</summary>
    Friend Function Served(ByVal path As String) As String
        Return IO.Path.Combine(Environment.GetEnvironmentVariable("AGU_WWW"), path)
    End Function

    ''' <summary>Stops or restores the answer to pings, as a PC without internet has it.</summary>
    Friend Sub AnswerPings(ByVal answer As Boolean)
        IO.File.WriteAllText("/proc/sys/net/ipv4/icmp_echo_ignore_all", If(answer, "0", "1"))
    End Sub
End Module

''' <summary>
''' Reads and answers every dialog that opens on the test's thread while it lives: a message box
''' gets the button named by answer, an input box gets input and OK, any other window is closed.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answer As String
    Private ReadOnly input As String
    Private WithEvents watch As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As String = "OK", Optional ByVal input As String = "")
        Me.answer = answer
        Me.input = input
        watch.Start()
    End Sub

    Private Sub watch_Tick(sender As Object, e As EventArgs) Handles watch.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If TypeOf dialog Is Form_main OrElse Not dialog.Visible Then Continue For
            Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim texts As New List(Of String) From {dialog.Text}
            If message IsNot Nothing Then texts.Add(message.GetValue(dialog).ToString)
            AddTexts(dialog, texts)
            Seen.Add(String.Join("|", texts))

            Dim buttons = dialog.Controls.OfType(Of Button)()
            Dim text_box = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
            If message IsNot Nothing Then
                buttons.First(Function(b) b.Text = answer OrElse buttons.Count() = 1).PerformClick()
            ElseIf text_box IsNot Nothing AndAlso buttons.Any(Function(b) b.Text = "OK") Then
                text_box.Text = input
                buttons.First(Function(b) b.Text = "OK").PerformClick()
            Else
                dialog.Close()
            End If
        Next
    End Sub

    Private Shared Sub AddTexts(ByVal parent As Control, ByVal texts As List(Of String))
        For Each child As Control In parent.Controls
            If Not TypeOf child Is Button AndAlso child.Text <> "" Then texts.Add(child.Text)
            AddTexts(child, texts)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        watch.Dispose()
    End Sub
End Class
