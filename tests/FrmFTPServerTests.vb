Imports System.IO
Imports FTPManager

''' <summary>
''' Shares the "FTP" collection fixture, so one server serves both FTP test classes, one test at a
''' time.
''' </summary>
<Collection("FTP")>
Public Class FrmFTPServerTests
    Implements IDisposable

    Private ReadOnly Server As FtpServer
    Private ReadOnly Local As String = Path.Combine(Path.GetTempPath(), "ftplocal-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Drive As String = Local & "/c:"
    Private ReadOnly QueueFile As String = Local & "/queue.txt"
    Private Form As FrmFTPServer

    Public Sub New(ByVal server As FtpServer)
        Me.Server = server
        server.Clear()
        ' Settings are cleared first, so a saved host, password or default queue from an earlier
        ' test cannot reach the new form.
        ClearSettings()
        ' The stand-in for drive C: is a folder literally named c:\, found by Directory.GetDirectories("c:\");
        ' the link c: lets the paths that MONO_IOMAP maps, such as c:\\up.txt, reach the same folder.
        Directory.CreateDirectory(Local)
        Process.Start("mkdir", Local & "/c:\\").WaitForExit()
        Process.Start("ln", "-s c:\\ " & Drive).WaitForExit()
        ' up.txt is the one local file every test can find in the drive listing, shown there as
        ' "/up.txt".
        File.WriteAllText(Drive & "/up.txt", "local bytes")
        ' The current directory becomes the test folder, so the relative folder named c:\ is
        ' resolved from here when the form lists its drive.
        Environment.CurrentDirectory = Local
        ' The form is shown once per test here; tests that add local files before it lists them
        ' close it and call Started again so the listing is read anew.
        Form = Started()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Some tests close the form themselves, so it is closed here only while still open.
        If Not Form.IsDisposed Then Form.Close()
        ClearSettings()
        ' rm -rf removes the test folder together with the link and the c:\ folder inside it.
        Process.Start("rm", "-rf " & Local).WaitForExit()
    End Sub

    Private Function Started() As FrmFTPServer
        Dim shown As New FrmFTPServer
        shown.Show()
        ' DoEvents lets the form finish whatever it does while showing before the connection boxes
        ' are overwritten with this server's values.
        Application.DoEvents()
        shown.TSTBHost.Text = Server.Host
        shown.TSTBUser.Text = FtpServer.User
        shown.TSTBPass.Text = FtpServer.Pass
        ' The file dialogs open where the user last was; here that is the test's folder.
        shown.SaveFileDialog1.InitialDirectory = Local
        shown.OpenFileDialog1.InitialDirectory = Local
        Return shown
    End Function

    Private Sub Connect()
        ' Connecting goes through the toolbar button, so each test runs the form's own handler as
        ' a user click would.
        Form.TSBConnect.PerformClick()
    End Sub

    Private Shared Function Texts(ByVal list As ListView) As String()
        ' Texts gives the first column of each row in display order, and the assertions compare it
        ' whole.
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray
    End Function

    Private Shared Sub SelectOnly(ByVal list As ListView, ByVal ParamArray names() As String)
        For Each item As ListViewItem In list.Items
            ' Every item's Selected is set, so items left selected from an earlier step are
            ' cleared.
            item.Selected = names.Contains(item.Text)
        Next
    End Sub

    ''' <summary>Raises an event that only the windowing system raises, such as OnDoubleClick.</summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String)
        ' OnDoubleClick and OnActivated are protected, so they are found by reflection with
        ' NonPublic and called with empty EventArgs.
        target.GetType.GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub DoubleClick(ByVal list As ListView, ByVal name As String)
        SelectOnly(list, name)
        Raise(list, "OnDoubleClick")
    End Sub

    Private Function Queue() As String()
        ' Each queue row becomes tooltip, space, text, and then " > " with the second column only
        ' when the row has one; for a new folder that gives "CREATEDIR /new".
        Return Form.LstQueue.Items.Cast(Of ListViewItem).Select(Function(item) item.ToolTipText & " " & item.Text & If(item.SubItems.Count > 1, " > " & item.SubItems(1).Text, "")).ToArray
    End Function

    Private Sub QueueFolder(ByVal name As String)
        ' The new-folder button opens a prompt whose box starts empty; Typing puts the name there
        ' and presses the default button.
        Answering(Sub() Form.Button2.PerformClick(), Typing("", name))
    End Sub

    <Fact>
    Public Sub StartsWithItsResourcesAndListsTheDrive()
        ' Eight images in ImageList1 show that the form's resources were loaded.
        Assert.Equal(8, Form.ImageList1.Images.Count)
        Assert.Equal("c:\", Form.LabFolderPC.Text)
        Assert.Contains("/up.txt", Texts(Form.ListView2))
        ' Each connection box's text box fills its frame, so that it shows its text and takes a click.
        For Each box As ToolStripTextBox In New ToolStripTextBox() {Form.TSTBHost, Form.TSTBUser, Form.TSTBPass}
            Assert.Equal(box.Bounds.Left, box.TextBox.Left)
            Assert.Equal(box.Width, box.TextBox.Width)
        Next
        Form.Close()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub QuickConnectListsTheServerRoot()
        Directory.CreateDirectory(Path.Combine(Server.Root, "site"))
        File.WriteAllText(Path.Combine(Server.Root, "a.txt"), "12345")

        Connect()

        Assert.True(Form.CONNESSO)
        Assert.Equal("", Form.LabFolderWeb.Text)
        ' The root is shown as "" with ".." first, then the folder site ahead of the file a.txt.
        Assert.Equal(New String() {"..", "site", "a.txt"}, Texts(Form.ListView1))
        Assert.Equal("Folder", Form.ListView1.Items(1).SubItems(2).Text)
        ' Column 1 holds the size in bytes, "5" for the five characters written, and column 2
        ' names the kind of entry.
        Assert.Equal("5", Form.ListView1.Items(2).SubItems(1).Text)
        Assert.Equal("File", Form.ListView1.Items(2).SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub WrongPasswordLeavesNoConnection()
        Form.TSTBPass.Text = "wrong"
        Connect()
        ' A refused login leaves CONNESSO False and the server list empty.
        Assert.False(Form.CONNESSO)
        Assert.Empty(Form.ListView1.Items)

        Assert.False(Form.Button4.Enabled)
        ' With no connection the upload button is disabled, and a double-click on a local file
        ' answers with one message box and queues nothing.
        Assert.Single(Dismissing(Sub() DoubleClick(Form.ListView2, "/up.txt")))
        Assert.Empty(Form.LstQueue.Items)
    End Sub

    <Fact>
    Public Sub BrowsesServerFolders()
        Directory.CreateDirectory(Path.Combine(Server.Root, "site", "images"))
        File.WriteAllText(Path.Combine(Server.Root, "site", "index.html"), "x")
        Connect()

        DoubleClick(Form.ListView1, "site")
        Assert.Equal("/site", Form.LabFolderWeb.Text)
        Assert.Equal(New String() {"..", "images", "index.html"}, Texts(Form.ListView1))

        DoubleClick(Form.ListView1, "images")
        Assert.Equal("/site/images", Form.LabFolderWeb.Text)

        ' Two steps up from /site/images return to the root, shown as "".
        DoubleClick(Form.ListView1, "..")
        DoubleClick(Form.ListView1, "..")
        Assert.Equal("", Form.LabFolderWeb.Text)
        Assert.Equal(New String() {"..", "site"}, Texts(Form.ListView1))
    End Sub

    <Fact>
    Public Sub ProcessQueueRunsEveryKindOfEntry()
        File.WriteAllText(Path.Combine(Server.Root, "get.txt"), "server bytes")
        File.WriteAllText(Path.Combine(Server.Root, "old.txt"), "old")
        Directory.CreateDirectory(Path.Combine(Server.Root, "gone"))
        Connect()

        SelectOnly(Form.ListView2, "/up.txt")
        ' Button4 queues an upload of each selected local file, Button5 a download, Button1 a
        ' delete of each selected server entry, file or folder, and QueueFolder a new folder: 1 +
        ' 1 + 2 + 1 gives the five rows.
        Form.Button4.PerformClick()
        SelectOnly(Form.ListView1, "get.txt")
        Form.Button5.PerformClick()
        SelectOnly(Form.ListView1, "old.txt", "gone")
        Form.Button1.PerformClick()
        QueueFolder("made")
        Assert.Equal(5, Form.LstQueue.Items.Count)

        ' Button6 runs the whole queue; afterwards it is empty and the server list is read again,
        ' so made, get.txt and up.txt appear while old.txt and gone are missing.
        Form.Button6.PerformClick()

        Assert.Empty(Form.LstQueue.Items)
        Assert.Equal("local bytes", File.ReadAllText(Path.Combine(Server.Root, "up.txt")))
        ' Downloads land in the folder shown in LabFolderPC, joined with a backslash.
        Assert.Equal("server bytes", File.ReadAllText(Form.LabFolderPC.Text & "\get.txt"))
        Assert.False(File.Exists(Path.Combine(Server.Root, "old.txt")))
        Assert.False(Directory.Exists(Path.Combine(Server.Root, "gone")))
        Assert.True(Directory.Exists(Path.Combine(Server.Root, "made")))
        Assert.Equal(New String() {"..", "made", "get.txt", "up.txt"}, Texts(Form.ListView1))
        ' The button's caption returns to "Process Queue" once the run ends.
        Assert.Equal("Process Queue", Form.Button6.Text)
    End Sub

    <Fact>
    Public Sub AFailedTransferStopsTheQueueAndKeepsIt()
        File.WriteAllText(Path.Combine(Server.Root, "get.txt"), "server bytes")
        Dim target As String = Form.LabFolderPC.Text & "\get.txt"
        ' The local copy already exists, so the download is refused and the run stops there.
        File.WriteAllText(target, "local bytes")
        Connect()
        SelectOnly(Form.ListView1, "get.txt")
        Form.Button5.PerformClick()
        QueueFolder("after")

        Form.Button6.PerformClick()

        ' Both rows stay, the failed download and the folder after it that never ran, and the
        ' status bar names the file.
        Assert.Equal(2, Form.LstQueue.Items.Count)
        Assert.Contains("get.txt", Form.ToolStripStatusLabel1.Text)
        Assert.Equal("local bytes", File.ReadAllText(target))
        Assert.False(Directory.Exists(Path.Combine(Server.Root, "after")))

        File.Delete(target)
        ' With the local file gone, the same queue runs through and empties.
        Form.Button6.PerformClick()
        Assert.Empty(Form.LstQueue.Items)
        Assert.True(Directory.Exists(Path.Combine(Server.Root, "after")))
    End Sub

    <Fact>
    Public Sub UploadQueuesALocalFolderInTheServerFolder()
        Directory.CreateDirectory(Path.Combine(Server.Root, "site"))
        Directory.CreateDirectory(Drive & "/docs")
        ' The form is reopened after docs is made, so that the local list includes it.
        Form.Close()
        Form = Started()
        Connect()
        DoubleClick(Form.ListView1, "site")

        SelectOnly(Form.ListView2, "/docs")
        Form.Button4.PerformClick()

        ' A local folder queues no upload but a CREATEDIR inside the current server folder, here
        ' /site/docs.
        Assert.Equal(New String() {"CREATEDIR /site/docs"}, Queue())
    End Sub

    <Fact>
    Public Sub ALocalFolderThatCannotBeReadKeepsTheListing()
        Directory.CreateDirectory(Drive & "/gone")
        Form.Close()
        Form = Started()
        ' The folder is deleted after the listing was read, so the double-click meets a folder
        ' that no longer exists.
        Directory.Delete(Drive & "/gone")

        DoubleClick(Form.ListView2, "/gone")

        ' The shown local folder and its listing stay as they were, and the status bar names the
        ' missing folder.
        Assert.Equal("c:\", Form.LabFolderPC.Text)
        Assert.Equal(New String() {"..", "/up.txt"}, Texts(Form.ListView2))
        Assert.Contains("gone", Form.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub QueueMenuProcessesTheQueue()
        Connect()
        QueueFolder("by menu")
        ' This menu item runs the queue the same way Button6 does.
        Form.CustomizeToolStripMenuItem.PerformClick()
        Assert.Empty(Form.LstQueue.Items)
        Assert.True(Directory.Exists(Path.Combine(Server.Root, "by menu")))
    End Sub

    <Fact>
    Public Sub CreateFolderQueuesOnlyANamedFolder()
        Connect()
        QueueFolder("")
        ' An empty name queues nothing.
        Assert.Empty(Form.LstQueue.Items)
        QueueFolder("new")
        Assert.Equal(New String() {"CREATEDIR /new"}, Queue())
    End Sub

    <Fact>
    Public Sub StopEndsTheQueueAfterTheCurrentEntry()
        For Each name As String In New String() {"a", "b", "c"}
            File.WriteAllText(Drive & "/" & name & ".txt", name)
        Next
        Form.Close()
        Form = Started()
        Connect()
        SelectOnly(Form.ListView2, "/a.txt", "/b.txt", "/c.txt")
        Form.Button4.PerformClick()
        ' Stop is pressed while the queue runs: the press waits in the message queue until the first
        ' transfer lets messages through.
        Form.BeginInvoke(New MethodInvoker(AddressOf Form.Button6.PerformClick))

        Form.Button6.PerformClick()

        ' One file was uploaded before the stop took effect, the other two rows stay, and the
        ' button is enabled again with its usual caption.
        Assert.Equal(2, Form.LstQueue.Items.Count)
        Assert.Single(Directory.GetFiles(Server.Root))
        Assert.Equal("Process Queue", Form.Button6.Text)
        Assert.True(Form.Button6.Enabled)
    End Sub

    <Fact>
    Public Sub SavesClearsAndLoadsTheQueue()
        File.WriteAllText(Path.Combine(Server.Root, "get.txt"), "x")
        Connect()
        SelectOnly(Form.ListView2, "/up.txt")
        Form.Button4.PerformClick()
        SelectOnly(Form.ListView1, "get.txt")
        Form.Button5.PerformClick()
        Form.Button1.PerformClick()
        QueueFolder("new")
        Dim saved() As String = Queue()

        ' The save dialog's file box starts as "Queue.txt"; Typing replaces it with QueueFile's
        ' full path.
        Answering(Sub() Form.SaveQueueInformationsToolStripMenuItem.PerformClick(), Typing("Queue.txt", QueueFile))
        ' Each saved line has the form §ACTION§{source}[target], and the delete and create rows
        ' leave the target empty.
        Assert.Equal(New String() {"§UPLOAD§{c:\\/up.txt}[//up.txt]", "§DOWNLOAD§{/get.txt}[c:\\get.txt]", "§DELETE§{/get.txt}[]", "§CREATEDIR§{/new}[]"}, File.ReadAllLines(QueueFile))

        Form.ClearQueueToolStripMenuItem.PerformClick()
        Assert.Empty(Form.LstQueue.Items)

        Answering(Sub() Form.LoadQueueToolStripMenuItem.PerformClick(), Typing("Queue.txt", QueueFile))
        ' Loading the saved file rebuilds the same rows in the same order.
        Assert.Equal(saved, Queue())

        ' Loading stops at a line that is no entry, with no word of success.
        File.WriteAllLines(QueueFile, New String() {"§CREATEDIR§{/new}[]", "not an entry", "§DELETE§{/x.txt}[]"})
        ' The one dialog seen is the file dialog, and only the line before the bad one is loaded.
        Assert.Single(Answering(Sub() Form.LoadQueueToolStripMenuItem.PerformClick(), Typing("Queue.txt", QueueFile)))
        Assert.Equal(New String() {"CREATEDIR /new"}, Queue())
    End Sub

    <Fact>
    Public Sub DefaultQueuesAreSetAndLoaded()
        File.WriteAllLines(QueueFile, New String() {"§CREATEDIR§{/new}[]"})
        ' Each entry pairs the menu item that sets a default queue file and the one that loads it
        ' with the name of the registry value that stores the path.
        Dim menus = {
            ({Form.SetQueueToolStripMenuItem1, Form.SetQueueToolStripMenuItem}, "FTP_QUEUE1"),
            ({Form.SetQueueToolStripMenuItem2, Form.LoadQueueToolStripMenuItem1}, "FTP_QUEUE2"),
            ({Form.SetQueueToolStripMenuItem3, Form.LoadQueueToolStripMenuItem2}, "FTP_QUEUE3")}
        For Each menu In menus
            Form.LstQueue.Items.Clear()
            ' Before a default is set, loading it shows one message box and leaves the queue
            ' empty.
            Assert.Single(Dismissing(Sub() menu.Item1(1).PerformClick()))
            Assert.Empty(Form.LstQueue.Items)

            Answering(Sub() menu.Item1(0).PerformClick(), Typing("Queue.txt", QueueFile))
            ' Setting a default stores the chosen path under that entry's value name.
            Assert.Equal(QueueFile, Setting(menu.Item2))

            ' Once a default is set, loading also shows one message box and then holds the file's
            ' rows.
            Assert.Single(Dismissing(Sub() menu.Item1(1).PerformClick()))
            Assert.Equal(New String() {"CREATEDIR /new"}, Queue())
        Next
    End Sub

    <Fact>
    Public Sub QuickQueueLoadsAtTheFirstActivation()
        File.WriteAllLines(QueueFile, New String() {"§DELETEFOLDER§{/old}[]"})
        ' The quick queue's path is written before the form starts, since it is read when the form
        ' is first activated.
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & SettingsKey, "FTP_QUEUEQUICK", QueueFile)
        Form.Close()

        Form = Started()
        ' The first activation loads the queue and shows one message; the second loads nothing
        ' more, so one row remains.
        Assert.Single(Dismissing(Sub() Raise(Form, "OnActivated")))
        Raise(Form, "OnActivated")

        Assert.Equal(New String() {"DELETEFOLDER /old"}, Queue())
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndCloses()
        Form.AboutToolStripMenuItem.PerformClick()
        ' DefInstance returns the window the menu opened, because it is still open and not
        ' disposed.
        Dim about As FrmAboutFTP = FrmAboutFTP.DefInstance
        Assert.True(about.Visible)
        Assert.Equal("FTPManager", about.LabTitle.Text)
        Assert.Equal("Version " & GetType(FrmFTPServer).Assembly.GetName.Version.ToString, about.LabVersion.Text)

        about.ButtonOK.PerformClick()
        Assert.True(about.IsDisposed)
        ' Once OK has closed and disposed it, DefInstance builds a new window.
        Assert.NotSame(about, FrmAboutFTP.DefInstance)
    End Sub

    <Fact>
    Public Sub ExitSavesTheConnectionForTheNextStart()
        Form.ExitToolStripMenuItem.PerformClick()
        Assert.True(Form.IsDisposed)
        ' Exit stores the host, and a new form fills host, user and password back in when shown.
        Assert.Equal(Server.Host, Setting("FTP_Host"))

        Dim again As New FrmFTPServer
        again.Show()
        Assert.Equal(Server.Host, again.TSTBHost.Text)
        Assert.Equal(FtpServer.User, again.TSTBUser.Text)
        Assert.Equal(FtpServer.Pass, again.TSTBPass.Text)
        again.Close()
    End Sub

End Class
