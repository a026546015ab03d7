Imports System.IO
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Debian's pyftpdlib on 127.0.0.1 with a folder of its own, for the tests that talk FTP.
''' </summary>
Public Class FtpServer
    Implements IDisposable

    ''' <summary>
    ''' Root gets a fresh GUID name in the temp folder; the server serves it and Dispose deletes it.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "ftproot-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Host As String
    Public Const User As String = "tester"
    Public Const Pass As String = "secret"
    Private ReadOnly Server As Process

    Public Sub New()
        Directory.CreateDirectory(Root)
        ' Port 0 lets the system choose a free loopback port, which is read back and released so
        ' the server process can bind it.
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Host = "127.0.0.1:" & port
        ' -w grants write access for uploads, deletes and new folders, and -d names the served
        ' folder, quoted so a path with spaces stays one argument.
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -u {1} -P {2} -d ""{3}"" -w", port, User, Pass, Root)) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Standard error is read and dropped, so the server's log cannot fill the pipe and stall
        ' the process.
        AddHandler Server.ErrorDataReceived, Sub() Return
        Server.BeginErrorReadLine()
        ' The port is tried up to 100 times, 100 ms apart, about ten seconds, until a connection
        ' succeeds; if none does, the constructor returns anyway.
        For tries As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", port)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>Empties the server's folder.</summary>
    Public Sub Clear()
        ' Folders go with their contents, then the files at the top, leaving Root itself in place
        ' for the running server.
        For Each entry As String In Directory.GetDirectories(Root)
            Directory.Delete(entry, True)
        Next
        For Each entry As String In Directory.GetFiles(Root)
            File.Delete(entry)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill and then wait, so the process has exited before its folder is deleted.
        Server.Kill()
        Server.WaitForExit()
        Directory.Delete(Root, True)
    End Sub
End Class

''' <summary>
''' Every class tagged Collection("FTP") shares one FtpServer, created before the first of them and
''' disposed after the last.
''' </summary>
<CollectionDefinition("FTP")>
Public Class FtpCollection
    Implements ICollectionFixture(Of FtpServer)
End Class

Public Module TestSupport

    Public Const SettingsKey As String = "Software\eXtremeMovieManager"

    Public Sub ClearSettings()
        ' False means no error is raised when the key is absent.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(SettingsKey, False)
    End Sub

    Public Function Setting(ByVal name As String) As Object
        ' A missing value comes back as Nothing.
        Return My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & SettingsKey, name, Nothing)
    End Function

    ''' <summary>
    ''' Runs press while a timer hands each modal dialog that it opens to answer, which must close
    ''' it. Returns the captions of the dialogs that were seen.
    ''' </summary>
    Public Function Answering(ByVal press As Action, ByVal answer As Action(Of Form)) As List(Of String)
        ' Forms already open before press are noted, so only the dialogs that press opens get
        ' answered.
        Dim known As New ArrayList(Application.OpenForms)
        Dim seen As New List(Of String)
        ' The WinForms timer ticks on the UI thread, and a modal dialog keeps pumping messages, so
        ' press can block inside ShowDialog and still be answered.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each dialog As Form In New ArrayList(Application.OpenForms)
                                       ' Each dialog is answered once; known keeps a dialog that
                                       ' is still closing from being handled again on a later
                                       ' tick.
                                       If Not known.Contains(dialog) AndAlso dialog.Modal AndAlso dialog.Visible Then
                                           known.Add(dialog)
                                           seen.Add(dialog.Text)
                                           answer(dialog)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            press()
        Finally
            ' The timer is disposed in Finally, so it stops even when press throws.
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Closes every dialog that press opens.</summary>
    Public Function Dismissing(ByVal press As Action) As List(Of String)
        Return Answering(press, Sub(dialog) dialog.Close())
    End Function

    ''' <summary>Types text into the dialog's box that holds typed, then presses its default button.</summary>
    Public Function Typing(ByVal typed As String, ByVal text As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The box is found by its starting text, such as "Queue.txt", or "" for an
                   ' empty prompt; a dialog with no such box is just closed.
                   Dim box As Control = FindControl(dialog, Function(c) (TypeOf c Is TextBox OrElse TypeOf c Is ComboBox) AndAlso c.Text = typed)
                   If box Is Nothing Then
                       dialog.Close()
                   Else
                       box.Text = text
                       ' Pressed after this tick, so that a dialog it opens in turn is answered too.
                       dialog.BeginInvoke(New MethodInvoker(AddressOf CType(dialog.AcceptButton, Button).PerformClick))
                   End If
               End Sub
    End Function

    Private Function FindControl(ByVal parent As Control, ByVal match As Func(Of Control, Boolean)) As Control
        ' Depth-first: a control is matched before its own children are searched, and the first
        ' match wins.
        For Each child As Control In parent.Controls
            If match(child) Then Return child
            Dim found As Control = FindControl(child, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Module
