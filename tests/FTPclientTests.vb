Imports System.IO
Imports FTPManager.Utilities.FTP

''' <summary>
''' Every class tagged with the "FTP" collection shares one FtpServer fixture, and the assembly
''' turns test parallelization off, so clearing the root below cannot disturb another running test.
''' </summary>
<Collection("FTP")>
Public Class FTPclientTests
    Implements IDisposable

    Private ReadOnly Server As FtpServer
    Private ReadOnly Client As FTPclient
    ''' <summary>
    ''' Each test instance gets its own temp folder named with a fresh GUID, so downloads from
    ''' different tests never collide, and Dispose removes it with everything in it.
    ''' </summary>
    Private ReadOnly Local As String = Path.Combine(Path.GetTempPath(), "ftpclient-" & Guid.NewGuid.ToString("N"))

    Public Sub New(ByVal server As FtpServer)
        Me.Server = server
        ' xUnit builds a new class instance for every test, so the server root is emptied before
        ' each test and each one starts from an empty listing.
        server.Clear()
        Directory.CreateDirectory(Local)
        Client = New FTPclient With {.Hostname = server.Host, .Username = FtpServer.User, .Password = FtpServer.Pass}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Local, True)
    End Sub

    <Fact>
    Public Sub ListingSeparatesFoldersFromFiles()
        Directory.CreateDirectory(Path.Combine(Server.Root, "site", "images"))
        File.WriteAllText(Path.Combine(Server.Root, "site", "index.html"), "12345")
        File.WriteAllText(Path.Combine(Server.Root, "site", "old.txt"), "")
        ' The old file's stamp lies years back, so the listing shows it as "Mon d yyyy" and
        ' ParseDate takes the branch without a time; index.html keeps a recent stamp and takes the
        ' "MMM d H:mm" branch.
        File.SetLastWriteTimeUtc(Path.Combine(Server.Root, "site", "old.txt"), New Date(2019, 3, 7, 0, 0, 0, DateTimeKind.Utc))

        Dim listing As FTPdirectory = Client.ListDirectoryDetail("/site")

        Dim folders As FTPdirectory = listing.GetDirectories
        Assert.Equal("images", Assert.Single(folders).Filename)
        Assert.StartsWith("d", folders(0).Permission)
        Dim files As FTPdirectory = listing.GetFiles("")
        Assert.Equal(New String() {"index.html", "old.txt"}, files.ConvertAll(Function(f) f.Filename).OrderBy(Function(n) n).ToArray)
        Dim index As FTPfileInfo = files.Find(Function(f) f.Filename = "index.html")
        Assert.Equal(5L, index.Size)
        Assert.Equal("/site", index.Path)
        ' A recent entry carries no year and only minutes, so only a window of a day either way is
        ' checked.
        Assert.InRange(index.FileDateTime, Date.UtcNow.AddDays(-1), Date.UtcNow.AddDays(1))
        ' A date given with a year only parses to midnight, so it equals New Date(2019, 3, 7)
        ' exactly.
        Assert.Equal(New Date(2019, 3, 7), files.Find(Function(f) f.Filename = "old.txt").FileDateTime)
        ' GetFiles compares the end of the name ignoring case, so "html" matches index.html but
        ' not old.txt, and images is left out as a folder.
        Assert.Equal("index.html", Assert.Single(listing.GetFiles("html")).Filename)
        ' The plain name listing returns folders and files alike as bare names, with no
        ' permissions to tell them apart.
        Assert.Equal(New String() {"images", "index.html", "old.txt"}, Client.ListDirectory("/site").OrderBy(Function(n) n).ToArray)
    End Sub

    <Fact>
    Public Sub ListingFailsWithNothing()
        Client.Password = "wrong"
        ' A refused login raises a WebException inside ListDirectoryDetail, which answers Nothing
        ' instead of throwing.
        Assert.Null(Client.ListDirectoryDetail(""))
        Client.Password = FtpServer.Pass
        Assert.Null(Client.ListDirectoryDetail("/missing"))
        ' An empty root still answers, giving an FTPdirectory with no entries, which is distinct
        ' from Nothing.
        Assert.Empty(Client.ListDirectoryDetail(""))
    End Sub

    <Fact>
    Public Sub UploadAndDownloadRoundTripTheBytes()
        ' Dim bytes(70000) makes 70001 bytes, and the fixed seed 7 gives the same content on every
        ' run.
        Dim bytes(70000) As Byte
        Dim random As New Random(7)
        random.NextBytes(bytes)
        File.WriteAllBytes(Path.Combine(Local, "out.bin"), bytes)

        Client.Upload(Path.Combine(Local, "out.bin"), "/up.bin")
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(Server.Root, "up.bin")))

        Client.Download("/up.bin", Path.Combine(Local, "back.bin"), False)
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(Local, "back.bin")))
    End Sub

    <Fact>
    Public Sub DownloadOverwritesOnlyWhenPermitted()
        File.WriteAllText(Path.Combine(Server.Root, "new.txt"), "new")
        File.WriteAllText(Path.Combine(Local, "kept.txt"), "old")

        ' With permitOverwrite False the FileStream opens with FileMode.CreateNew, which throws
        ' IOException on the existing file before any bytes are written, so "old" survives.
        Assert.Throws(Of IOException)(Sub() Client.Download("/new.txt", Path.Combine(Local, "kept.txt"), False))
        Assert.Equal("old", File.ReadAllText(Path.Combine(Local, "kept.txt")))

        Client.Download("/new.txt", Path.Combine(Local, "kept.txt"), True)
        Assert.Equal("new", File.ReadAllText(Path.Combine(Local, "kept.txt")))
    End Sub

    <Fact>
    Public Sub CreateAndDeleteAnswerWhetherTheServerDidIt()
        Assert.True(Client.FtpCreateDirectory("/made"))
        Assert.True(Directory.Exists(Path.Combine(Server.Root, "made")))
        ' A second MakeDirectory on an existing folder is refused; Execute catches the
        ' WebException and answers False.
        Assert.False(Client.FtpCreateDirectory("/made"))

        File.WriteAllText(Path.Combine(Server.Root, "made", "f.txt"), "x")
        Assert.True(Client.FtpDelete("/made/f.txt"))
        Assert.False(File.Exists(Path.Combine(Server.Root, "made", "f.txt")))
        Assert.False(Client.FtpDelete("/made/f.txt"))

        Assert.True(Client.FtpDeleteDirectory("/made"))
        Assert.False(Directory.Exists(Path.Combine(Server.Root, "made")))
        Assert.False(Client.FtpDeleteDirectory("/made"))
    End Sub

End Class
