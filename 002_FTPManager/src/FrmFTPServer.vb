Imports FTPManager.Utilities.FTP
Public Class FrmFTPServer
    ''' <summary>
    ''' Index of the row last double-clicked in either list view. Both double-click handlers
    ''' overwrite it before reading the row, so no value carries over between clicks.
    ''' </summary>
    Dim INDICE As Integer
    ''' <summary>
    ''' True once CONNETTI_FTP has loaded the host and credentials into ftp. VISUALIZZA_CARTELLE
    ''' sets it back to False when a listing comes back empty. The upload, download and delete
    ''' actions refuse to queue anything while it is False.
    ''' </summary>
    Public CONNESSO As Boolean
    ''' <summary>
    ''' Stop flag. Button6_Click sets it during a run, and PROCESS_QUEUE checks it after each entry.
    ''' The two directory scans check it on entry, so a scan stops descending once it is set.
    ''' </summary>
    Dim FERMATUTTO As Boolean
    ''' <summary>
    ''' True while PROCESS_QUEUE is running. Button6_Click reads it to decide whether a press starts
    ''' the queue or asks it to stop. END_QUEUE clears it.
    ''' </summary>
    Dim PROCESSA_QUEUE As Boolean
    ''' <summary>
    ''' Set in Form1_Load and cleared on the first Activated event, so the quick queue is loaded at
    ''' most once per form instance, not every time the form regains focus.
    ''' </summary>
    Dim PRIMAVOLTA As Boolean
    ''' <summary>
    ''' Single FTP client shared by every server operation. Its host and credentials are assigned
    ''' only in CONNETTI_FTP, so listing, transfers and deletes before that use whatever the client
    ''' holds by default.
    ''' </summary>
    Dim ftp As New FTPManager.Utilities.FTP.FTPclient


    ''' <summary>
    ''' Turns the rows selected in the local list into queue entries. The queue shares one
    ''' convention: Text is the source or target path, SubItems(1) is the second path when there is
    ''' one, and ToolTipText is the action tag that PROCESS_QUEUE dispatches on. The image index
    ''' mirrors the tag: 3 upload, 4 download, 5 delete, 6 create folder, 7 delete folder.
    ''' </summary>
    Private Sub FILE_UPLOAD()

        ' An error in any row shows its number and text in the status bar. Resume Next then
        ' carries on with the following statement, so the remaining rows are still queued.
        On Error GoTo CATCH_ERROR

        If CONNESSO = False Then
            MsgBox("No active Server Connection, please press the 'QuickConnect' button to establish a connection", MsgBoxStyle.ApplicationModal & MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim ListViewItemX As ListViewItem
        Dim ListViewItemX2 As ListViewItem

        For Each ListViewItemX2 In ListView2.SelectedItems
            ' Column 2 of a local row holds the kind text written by VISUALIZZA_CARTELLE_PC or
            ' VISUALIZZA_DISCHI_PC. The ToolTipText of a local row is its containing folder, so
            ' folder plus name gives the full local path.
            If ListViewItemX2.SubItems(2).Text = "File" Then
                ListViewItemX = LstQueue.Items.Add(ListViewItemX2.ToolTipText & "\" & ListViewItemX2.Text, 3)
                ' The remote target is the currently shown server folder plus the same file name.
                ListViewItemX.SubItems.Add(LabFolderWeb.Text & "/" & ListViewItemX2.Text)
                ListViewItemX.ToolTipText = "UPLOAD"

            End If
            If ListViewItemX2.SubItems(2).Text = "Folder" Then

                ' Drive rows such as "C:\" already end in a backslash, so none is appended to
                ' them. Other folder names get a trailing backslash so RECOURSE_DIRECTORY can
                ' strip it with GetDirectoryName and land on the folder itself.
                If Not Mid(ListViewItemX2.Text, Len(ListViewItemX2.Text), 1) = "\" Then
                    RECOURSE_DIRECTORY(ListViewItemX2.ToolTipText & "\" & ListViewItemX2.Text & "\")
                Else
                    RECOURSE_DIRECTORY(ListViewItemX2.ToolTipText & "\" & ListViewItemX2.Text & "")

                End If
            End If
        Next

        TSLLabel.Text = "Ready..."
        System.Windows.Forms.Application.DoEvents()

        Exit Sub
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume Next
    End Sub


    ''' <summary>
    ''' Runs a queued CREATEDIR entry. A False result from the client is reported with the 'already
    ''' exist' text and True with the 'created' text. Nothing is thrown back to PROCESS_QUEUE either
    ''' way.
    ''' </summary>
    Private Sub CREA_FOLDER(ByVal FOLDER_QUI As String)

        If Not ftp.FtpCreateDirectory(FOLDER_QUI) Then
            TSLLabel.Text = "Folder " & FOLDER_QUI & " Already exist..."
        Else
            TSLLabel.Text = "Folder " & FOLDER_QUI & " Created Successfully..."
        End If

    End Sub

    ''' <summary>
    ''' Runs a queued DELETE entry against the server path in the item's Text. A False result from
    ''' the client produces the 'doesn't exist' message.
    ''' </summary>
    Private Sub DELETE_FILE(ByVal FILE_QUI As String)

        If Not ftp.FtpDelete(FILE_QUI) Then
            TSLLabel.Text = "File " & FILE_QUI & " Doesn't Exist anymore..."
        Else
            TSLLabel.Text = "File " & FILE_QUI & " Deleted Successfully..."
        End If
    End Sub
    ''' <summary>
    ''' Runs a queued DELETEFOLDER entry. The folder path comes straight from the item's Text.
    ''' </summary>
    Private Sub DELETE_FOLDER(ByVal FOLDER_QUI As String)

        If Not ftp.FtpDeleteDirectory(FOLDER_QUI) Then
            TSLLabel.Text = "Folder " & FOLDER_QUI & " Doesn't Exist anymore..."
        Else
            TSLLabel.Text = "Folder " & FOLDER_QUI & " Deleted Successfully..."
        End If
    End Sub


    ''' <summary>
    ''' Queues a local folder tree for upload, depth first. SEARCHPATH always ends in a separator or
    ''' in "\*", so GetDirectoryName yields the folder itself. The remote path is the part after
    ''' LabFolderPC.Text, with slashes, appended to LabFolderWeb.Text. Example: LabFolderPC "C:\"
    ''' and LabFolderWeb "/www" with SEARCHPATH "C:\Pics\" give a CREATEDIR for "/www/Pics". The
    ''' file "C:\Pics\a.jpg" becomes an upload to "/www/Pics/a.jpg". Subfolder "C:\Pics\Old"
    ''' recurses as "C:\Pics\Old\*" and becomes "/www/Pics/Old".
    ''' </summary>
    Private Sub RECOURSE_DIRECTORY(ByVal SEARCHPATH As String)
        'Sottomenu che effettua una scansione ricorsiva della directory specificata

        If FERMATUTTO Then Exit Sub


        Dim SUBDIR As String
        Dim SUBDIRS() As String
        Dim SOURCE_PATH As String
        Dim FILES() As String


        TSLLabel.Text = "Creating Folder " & System.IO.Path.GetDirectoryName(SEARCHPATH) & " To Queue"

        Dim DOVE_SO_SONO As String
        Dim SOLO_NECESSARIO As String
        Dim ListViewItemX As ListViewItem

        'Costruzione cartella su web se non esiste gia'
        DOVE_SO_SONO = System.IO.Path.GetDirectoryName(SEARCHPATH)

        ' Cuts the local prefix by character count. This only yields a sensible relative path when
        ' the scanned folder sits under the folder shown in LabFolderPC.Text.
        SOLO_NECESSARIO = Mid(DOVE_SO_SONO, LabFolderPC.Text.Length + 1, DOVE_SO_SONO.Length)
        SOLO_NECESSARIO = SOLO_NECESSARIO.Replace("\", "/")
        ' The folder's CREATEDIR entry is added before its files and before any subfolder entries.
        ' Because PROCESS_QUEUE runs entries in list order, each remote folder is created before
        ' anything is uploaded into it.
        ListViewItemX = LstQueue.Items.Add(LabFolderWeb.Text & "/" & SOLO_NECESSARIO, 6)
        ListViewItemX.ToolTipText = "CREATEDIR"

        Dim SEARCHPATTERN As String
        SEARCHPATTERN = "*"

        If SEARCHPATH.Length = 3 Then
            'This is the Root Directory of a Drive. So the 
            'GetFiles Method will fail if the path has no backslash 
            '(e.g. C: won't work, but C:\ will) 
            SOURCE_PATH = SEARCHPATH
        Else
            'Take the next directory 
            SOURCE_PATH = System.IO.Path.GetDirectoryName(SEARCHPATH)

            System.Windows.Forms.Application.DoEvents()

            ' SEARCHPATTERN is fixed to "*" above, so only a Nothing directory name can end the
            ' scan here.
            If (SOURCE_PATH Is Nothing) Or (SEARCHPATTERN Is Nothing) Then Exit Sub
        End If

        Try

            'Get All the files in this directory 
            FILES = System.IO.Directory.GetFiles(SOURCE_PATH, SEARCHPATTERN)
        Catch UnAuthEx As UnauthorizedAccessException
            'If this has occured, we don't have rights to read this 
            'directory, therefore we can't recurse through it 
            Exit Sub
        Catch DirNotFound As System.IO.DirectoryNotFoundException
            ' Folders that cannot be read or no longer exist are dropped silently, along with
            ' everything below them. Their CREATEDIR entry stays queued.
            Exit Sub
        End Try


        Dim COUNTER As Integer

        System.Windows.Forms.Application.DoEvents()

        'Loop through the files 
        For COUNTER = 0 To FILES.Length - 1


            TSLLabel.Text = "Adding File " & NOMEFILE(FILES(COUNTER)) & " To Queue"
            ' DoEvents inside the loop keeps the form painting and lets a stop press reach
            ' Button6_Click. That press sets FERMATUTTO, which the next recursive call checks.
            System.Windows.Forms.Application.DoEvents()

            ' SOURCE_PATH is rebuilt from the folder and the bare file name rather than using
            ' FILES(COUNTER) directly. Both name the same local file.
            ListViewItemX = LstQueue.Items.Add(SOURCE_PATH & "\" & NOMEFILE(FILES(COUNTER)), 3)
            ListViewItemX.SubItems.Add(LabFolderWeb.Text & "/" & SOLO_NECESSARIO & "/" & NOMEFILE(FILES(COUNTER)))
            ListViewItemX.ToolTipText = "UPLOAD"

            System.Windows.Forms.Application.DoEvents()

        Next

        'Recurse into subdirectories of this directory 
        SUBDIRS = System.IO.Directory.GetDirectories(SOURCE_PATH & "\")

        For Each SUBDIR In SUBDIRS
            ' Path.Combine adds "\*" to the subfolder, so the recursive call's GetDirectoryName
            ' returns that subfolder.
            RECOURSE_DIRECTORY(System.IO.Path.Combine(SUBDIR, SEARCHPATTERN))
        Next

    End Sub

    ''' <summary>
    ''' Same scan and queue layout as RECOURSE_DIRECTORY, built from the same local folder and
    ''' LabFolderPC.Text prefix. Only the top level is handled here; subfolders are passed to
    ''' RECOURSE_DIRECTORY.
    ''' </summary>
    Private Sub RECOURSE_DIRECTORY_WEB(ByVal SEARCHPATH As String)
        'Sottomenu che effettua una scansione ricorsiva della directory specificata

        If FERMATUTTO Then Exit Sub
        Dim SUBDIR As String
        Dim SUBDIRS() As String
        Dim SOURCE_PATH As String
        Dim FILES() As String

        TSLLabel.Text = "Creating Folder " & System.IO.Path.GetDirectoryName(SEARCHPATH) & " To Queue"


        Dim DOVE_SO_SONO As String
        Dim SOLO_NECESSARIO As String
        Dim ListViewItemX As ListViewItem

        'Costruzione cartella su web se non esiste gia'
        DOVE_SO_SONO = System.IO.Path.GetDirectoryName(SEARCHPATH)

        SOLO_NECESSARIO = Mid(DOVE_SO_SONO, LabFolderPC.Text.Length + 1, DOVE_SO_SONO.Length)
        SOLO_NECESSARIO = SOLO_NECESSARIO.Replace("\", "/")
        ListViewItemX = LstQueue.Items.Add(LabFolderWeb.Text & "/" & SOLO_NECESSARIO, 6)
        ListViewItemX.ToolTipText = "CREATEDIR"

        Dim SEARCHPATTERN As String
        SEARCHPATTERN = "*"

        If SEARCHPATH.Length = 3 Then
            'This is the Root Directory of a Drive. So the 
            'GetFiles Method will fail if the path has no backslash 
            '(e.g. C: won't work, but C:\ will) 
            SOURCE_PATH = SEARCHPATH
        Else
            'Take the next directory 
            SOURCE_PATH = System.IO.Path.GetDirectoryName(SEARCHPATH)
            System.Windows.Forms.Application.DoEvents()

            If (SOURCE_PATH Is Nothing) Or (SEARCHPATTERN Is Nothing) Then Exit Sub
        End If

        Try
            'Get All the files in this directory 
            FILES = System.IO.Directory.GetFiles(SOURCE_PATH, SEARCHPATTERN)
        Catch UnAuthEx As UnauthorizedAccessException
            'If this has occured, we don't have rights to read this 
            'directory, therefore we can't recurse through it 
            Exit Sub
        Catch DirNotFound As System.IO.DirectoryNotFoundException
            Exit Sub
        End Try

        Dim COUNTER As Integer

        System.Windows.Forms.Application.DoEvents()

        'Loop through the files 
        For COUNTER = 0 To FILES.Length - 1
            TSLLabel.Text = "Adding File " & NOMEFILE(FILES(COUNTER)) & " To Queue"

            System.Windows.Forms.Application.DoEvents()

            ListViewItemX = LstQueue.Items.Add(SOURCE_PATH & "\" & NOMEFILE(FILES(COUNTER)), 3)
            ListViewItemX.SubItems.Add(LabFolderWeb.Text & "/" & SOLO_NECESSARIO & "/" & NOMEFILE(FILES(COUNTER)))
            ListViewItemX.ToolTipText = "UPLOAD"

            System.Windows.Forms.Application.DoEvents()

        Next

        'Recurse into subdirectories of this directory 
        SUBDIRS = System.IO.Directory.GetDirectories(SOURCE_PATH & "\")

        For Each SUBDIR In SUBDIRS
            ' Recursion continues in RECOURSE_DIRECTORY, not in this method.
            RECOURSE_DIRECTORY(System.IO.Path.Combine(SUBDIR, SEARCHPATTERN))
        Next
    End Sub

    ''' <summary>
    ''' Queues server files from the selected remote rows for download into the local folder shown
    ''' in LabFolderPC.Text. Rows of kind "Folder" pass through without adding anything.
    ''' </summary>
    Private Sub FILE_DOWNLOAD()

        On Error GoTo CATCH_ERROR

        If CONNESSO = False Then
            MsgBox("No active Server Connection, please press the 'QuickConnect' button to establish a connection", MsgBoxStyle.ApplicationModal & MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim ListViewItemX As ListViewItem
        Dim ListViewItemX2 As ListViewItem

        For Each ListViewItemX2 In ListView1.SelectedItems
            If ListViewItemX2.SubItems(2).Text = "File" Then
                ' For a download the item's Text is the server path, made from the row's
                ' ToolTipText (its remote path) plus "/" plus the name. SubItems(1) is the local
                ' target.
                ListViewItemX = LstQueue.Items.Add(ListViewItemX2.ToolTipText & "/" & ListViewItemX2.Text, 4)
                ListViewItemX.SubItems.Add(LabFolderPC.Text & "\" & ListViewItemX2.Text)
                ListViewItemX.ToolTipText = "DOWNLOAD"

            End If
            If ListViewItemX2.SubItems(2).Text = "Folder" Then
            End If
        Next

        Exit Sub
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume Next

    End Sub

    ''' <summary>
    ''' Queues deletions for the selected remote rows. Files get DELETE (image 5) and folders get
    ''' DELETEFOLDER (image 7). Neither carries a second column.
    ''' </summary>
    Private Sub FILE_DELETE()

        On Error GoTo CATCH_ERROR

        If CONNESSO = False Then
            MsgBox("No active Server Connection, please press the 'QuickConnect' button to establish a connection", MsgBoxStyle.ApplicationModal & MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim ListViewItemX As ListViewItem
        Dim ListViewItemX2 As ListViewItem

        For Each ListViewItemX2 In ListView1.SelectedItems
            If ListViewItemX2.SubItems(2).Text = "File" Then

                ListViewItemX = LstQueue.Items.Add(ListViewItemX2.ToolTipText & "/" & ListViewItemX2.Text, 5)
                ListViewItemX.ToolTipText = "DELETE"

            End If

            If ListViewItemX2.SubItems(2).Text = "Folder" Then

                ListViewItemX = LstQueue.Items.Add(ListViewItemX2.ToolTipText & "/" & ListViewItemX2.Text, 7)
                ListViewItemX.ToolTipText = "DELETEFOLDER"

            End If
        Next

        Exit Sub
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume Next

    End Sub


    ''' <summary>
    ''' Returns the client's create-directory result. On an error the status bar shows it, Resume
    ''' Next leaves the function, and the return value stays at its default False.
    ''' </summary>
    Private Function CREATE_FOLDER(ByVal FOLDER As String) As Boolean

        On Error GoTo CATCH_ERROR

        CREATE_FOLDER = ftp.FtpCreateDirectory(FOLDER)

        Exit Function
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume Next

    End Function

    ''' <summary>
    ''' Drains the queue in list order on the UI thread. Each entry is dispatched by its ToolTipText
    ''' tag and then removed, and an entry with an unknown tag is removed without any action. The
    ''' DoEvents calls inside the transfer helpers let a second Button6 press set FERMATUTTO
    ''' mid-run. That flag is checked only after the current entry has finished and been removed.
    ''' </summary>
    Private Sub PROCESS_QUEUE()

        On Error GoTo CATCH_ERROR

        FERMATUTTO = False
        Button6.Text = "Stop Process"

        ' Iterates a copy of the items, because Remove on the live collection during For Each
        ' would change the collection being enumerated.
        For Each ListViewItemX As ListViewItem In New ArrayList(LstQueue.Items)

            If ListViewItemX.ToolTipText = "UPLOAD" Then
                INVIA_FILE(ListViewItemX.Text, ListViewItemX.SubItems(1).Text)
            End If
            If ListViewItemX.ToolTipText = "DOWNLOAD" Then
                ' For DOWNLOAD entries Text holds the server path and SubItems(1) the local path,
                ' and they are passed in that order.
                DOWNLOAD_FILE(ListViewItemX.Text, ListViewItemX.SubItems(1).Text)
            End If
            If ListViewItemX.ToolTipText = "CREATEDIR" Then
                CREA_FOLDER(ListViewItemX.Text)
            End If
            If ListViewItemX.ToolTipText = "DELETE" Then
                DELETE_FILE(ListViewItemX.Text)
            End If
            If ListViewItemX.ToolTipText = "DELETEFOLDER" Then
                DELETE_FOLDER(ListViewItemX.Text)
            End If
            ListViewItemX.Remove()

            If FERMATUTTO Then Exit For
        Next

        ' Refreshes the server listing so created, uploaded or deleted entries appear. This step
        ' is skipped when an error jumps to CATCH_ERROR.
        VISUALIZZA_CARTELLE(LabFolderWeb.Text)

' Both the normal path and the error path end here, so the button always returns to its start
' state and PROCESSA_QUEUE is cleared.
END_QUEUE:
        Button6.Enabled = True
        Button6.Text = "Process Queue"
        PROCESSA_QUEUE = False

        Exit Sub
CATCH_ERROR:
        ' The entry that failed and those after it stay in the queue.
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume END_QUEUE
    End Sub

    ''' <summary>
    ''' Writes one line per queue entry as "§TAG§{Text}[SubItems(1)]", for example
    ''' "§UPLOAD§{C:\Pics\a.jpg}[/www/Pics/a.jpg]". LOAD_QUEUE parses this same layout back.
    ''' </summary>
    Private Sub SAVE_QUEUE()
        On Error GoTo CATCH_ERROR

        SaveFileDialog1.Title = "Select file you want for Save Queue"
        SaveFileDialog1.FileName = "Queue.txt"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        Dim NUMFILE As Integer
        NUMFILE = FreeFile()
        FileOpen(NUMFILE, SaveFileDialog1.FileName, OpenMode.Output)

        ' Entries kept in the file keep their order, so folder creation still precedes the uploads
        ' into it when reloaded.
        For Each ListViewItemX As ListViewItem In LstQueue.Items

            Dim TIPO As String
            Dim PATH_PC As String
            Dim FILE As String

            TIPO = ""
            PATH_PC = ""
            FILE = ""

            TIPO = ListViewItemX.ToolTipText
            PATH_PC = ListViewItemX.Text
            ' Entries with a single column raise an error here. The handler shows it, and Resume
            ' Next carries on with FILE still empty, so the line ends in "[]".
            FILE = ListViewItemX.SubItems(1).Text

            Dim STR_DA_SCRIVERE As String
            STR_DA_SCRIVERE = "§" & TIPO & "§{" & PATH_PC & "}[" & FILE & "]"

            PrintLine(NUMFILE, STR_DA_SCRIVERE)
        Next

        FileClose(NUMFILE)

        MsgBox("Export Complete")
        Exit Sub
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        Resume Next
    End Sub

    ''' <summary>
    ''' Replaces the whole queue with the entries read from a file written by SAVE_QUEUE.
    ''' </summary>
    Private Sub LOAD_QUEUE(ByVal FILE_QUEUE_QUI As String)
        On Error GoTo CATCH_ERROR

        ' Cleared before reading, so a file that fails partway leaves only the entries read up to
        ' that point.
        LstQueue.Items.Clear()

        Dim NUMFILE As Integer
        NUMFILE = FreeFile()
        FileOpen(NUMFILE, FILE_QUEUE_QUI, OpenMode.Input)

        Do Until EOF(NUMFILE)

            Dim POSIZIONE As Integer
            Dim POSIZIONE_SUCCESS As Integer
            Dim POSIZIONE_END As Integer
            Dim TIPO As String
            Dim PATH_PC As String
            Dim FILE As String
            Dim riga As String
            Dim ListViewItemX As ListViewItem

            riga = LineInput(NUMFILE)
            ' Finds the second "§" to bound the tag. For "§UPLOAD§{C:\a.jpg}[/www/a.jpg]" it is at
            ' 8, so TIPO = Mid(riga, 2, 6) = "UPLOAD". "}" is found at 18, so PATH_PC = Mid(riga,
            ' 10, 8) = "C:\a.jpg". "]" is found at 30, so FILE = Mid(riga, 20, 10) = "/www/a.jpg".
            POSIZIONE = InStr(2, riga, "§", CompareMethod.Binary)
            TIPO = Mid(riga, 2, POSIZIONE - 2)

            POSIZIONE_SUCCESS = InStr(POSIZIONE + 2, riga, "}", CompareMethod.Binary)
            PATH_PC = Mid(riga, POSIZIONE + 2, POSIZIONE_SUCCESS - POSIZIONE - 2)
            POSIZIONE_END = InStr(POSIZIONE_SUCCESS + 2, riga, "]", CompareMethod.Binary)
            FILE = Mid(riga, POSIZIONE_SUCCESS + 2, POSIZIONE_END - POSIZIONE_SUCCESS - 2)


            ' Lines with a tag other than these five are read and skipped. DELETE, CREATEDIR and
            ' DELETEFOLDER entries ignore FILE.
            If TIPO = "UPLOAD" Then
                ListViewItemX = LstQueue.Items.Add(PATH_PC, 3)
                ListViewItemX.SubItems.Add(FILE)
                ListViewItemX.ToolTipText = "UPLOAD"
            End If
            If TIPO = "DOWNLOAD" Then
                ListViewItemX = LstQueue.Items.Add(PATH_PC, 4)
                ListViewItemX.SubItems.Add(FILE)
                ListViewItemX.ToolTipText = "DOWNLOAD"

            End If
            If TIPO = "DELETE" Then
                ListViewItemX = LstQueue.Items.Add(PATH_PC, 5)
                ListViewItemX.ToolTipText = "DELETE"

            End If
            If TIPO = "CREATEDIR" Then
                ListViewItemX = LstQueue.Items.Add(PATH_PC, 6)
                ListViewItemX.ToolTipText = "CREATEDIR"

            End If
            If TIPO = "DELETEFOLDER" Then
                ListViewItemX = LstQueue.Items.Add(PATH_PC, 7)
                ListViewItemX.ToolTipText = "DELETEFOLDER"

            End If
        Loop

        FileClose(NUMFILE)

        MsgBox("Queue Loading Complete")

        Exit Sub
' A malformed line makes Mid fail and lands here. The file is closed and loading stops, with no
' Resume.
CATCH_ERROR:
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        FileClose(NUMFILE)
    End Sub

    ''' <summary>
    ''' Stores the host and credentials and marks the form connected. The first real server contact
    ''' is the root listing that follows, and that call sets CONNESSO back to False if the listing
    ''' fails.
    ''' </summary>
    Private Sub CONNETTI_FTP()

        TSLLabel.Text = "Initializing Connection..."
        System.Windows.Forms.Application.DoEvents()

        ftp.Hostname = TSTBHost.Text
        ftp.Username = TSTBUser.Text
        ftp.Password = TSTBPass.Text
        CONNESSO = True

        VISUALIZZA_CARTELLE("")

    End Sub

    ''' <summary>
    ''' Sends one local file to its remote path through the shared client. The DoEvents calls let
    ''' the status text paint and let a stop press through between queue entries.
    ''' </summary>
    Private Sub INVIA_FILE(ByVal FILEPC As String, ByVal FILEWEB As String)

        TSLLabel.Text = "Sending File to FTP: " & FILEPC
        System.Windows.Forms.Application.DoEvents()

        ftp.Upload(FILEPC, FILEWEB)

        TSLLabel.Text = "Done"
        TSLByte.Text = ""
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Passes the entry's two paths to the client's Download with False as the third argument, then
    ''' resets the status texts.
    ''' </summary>
    Private Sub DOWNLOAD_FILE(ByVal FILEPC As String, ByVal FILEWEB As String)


        TSLLabel.Text = "Downloading File to PC: " & FILEWEB
        System.Windows.Forms.Application.DoEvents()
        ftp.Download(FILEPC, FILEWEB, False)

        TSLLabel.Text = "Done"
        TSLByte.Text = ""
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Fills ListView1 with one server folder. Its columns are name, size, kind, date and
    ''' permission, and column 2 is the kind that the upload, download and delete actions test.
    ''' LabFolderWeb.Text and the buttons are updated only after a listing comes back, so a failed
    ''' listing keeps the previous folder name as the upload target.
    ''' </summary>
    Private Sub VISUALIZZA_CARTELLE(ByVal DIRECTORY As String)

        ListView1.Items.Clear()
        TSLLabel.Text = "Waiting Server Answer..."
        System.Windows.Forms.Application.DoEvents()

        Dim FTPlist As FTPManager.Utilities.FTP.FTPdirectory = ftp.ListDirectoryDetail(DIRECTORY)

        If FTPlist Is Nothing Then
            CONNESSO = False
            Exit Sub
            ' invalid listing.  Client doesn't support this directory or path is incorrect.
        End If

        LabFolderWeb.Text = DIRECTORY

        Dim FTPselection As FTPManager.Utilities.FTP.FTPdirectory
        Dim FTPitem As FTPManager.Utilities.FTP.FTPfileInfo
        Dim ListViewItemX As ListViewItem


        ListViewItemX = ListView1.Items.Add("..", 0)
        ListViewItemX.SubItems.Add("")
        ListViewItemX.SubItems.Add("Previous Folder")
        ListViewItemX.SubItems.Add("")
        ListViewItemX.SubItems.Add("")

        ' The ".." row carries the parent path. For "/www/Pics" GetFilePathWeb gives "/www", and
        ' for "/www" or "" it gives "". Double-clicking the row opens that parent path.
        ListViewItemX.ToolTipText = GetFilePathWeb(DIRECTORY)

        TSLLabel.Text = "Get Directories..."
        System.Windows.Forms.Application.DoEvents()

        FTPselection = FTPlist.GetDirectories

        For Each FTPitem In FTPselection 'Directories
            ListViewItemX = ListView1.Items.Add(FTPitem.Filename, 0)
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("Folder")
            ListViewItemX.SubItems.Add(CStr(FTPitem.FileDateTime))
            ListViewItemX.SubItems.Add(FTPitem.Permission)
            ' Remote rows keep the server's path for the entry in ToolTipText.
            ' ListView1_DoubleClick and the queue builders join it with "/" and the name.
            ListViewItemX.ToolTipText = FTPitem.Path
            System.Windows.Forms.Application.DoEvents()
        Next

        TSLLabel.Text = "Get Files..."
        System.Windows.Forms.Application.DoEvents()

        FTPselection = FTPlist.GetFiles("") 'Files


        For Each FTPitem In FTPselection
            ListViewItemX = ListView1.Items.Add(FTPitem.Filename, 1)
            ListViewItemX.SubItems.Add(CStr(FTPitem.Size))
            ListViewItemX.SubItems.Add("File")
            ListViewItemX.SubItems.Add(CStr(FTPitem.FileDateTime))
            ListViewItemX.SubItems.Add(FTPitem.Permission)
            ListViewItemX.ToolTipText = FTPitem.Path

            System.Windows.Forms.Application.DoEvents()
        Next

        TSLLabel.Text = "Ready..."
        System.Windows.Forms.Application.DoEvents()

        ' The action buttons become usable only after a first successful listing.
        Button4.Enabled = True
        Button5.Enabled = True
        Button1.Enabled = True
        Button6.Enabled = True
        Button2.Enabled = True


    End Sub

    ''' <summary>
    ''' Fills ListView2 with one local folder. Each row's ToolTipText is the containing folder, so
    ''' ToolTipText plus "\" plus Text rebuilds the full path. Folder rows carry no date, and file
    ''' rows carry the creation time.
    ''' </summary>
    Private Sub VISUALIZZA_CARTELLE_PC(ByVal DIRECTORY As String)

        ListView2.Items.Clear()
        TSLLabel.Text = "Waiting Server Answer..."
        System.Windows.Forms.Application.DoEvents()


        Dim DIR_NAME() As String
        Dim FILES_BASE() As String
        Dim SUBFOLDER_NAME As String
        Dim FILES_NAME As String
        Dim DIR_BASE() As String

        On Error GoTo CATCH_ERROR
        ' LabFolderPC.Text is assigned only after this read succeeds, so on error it still names
        ' the last folder shown. The queue builders use it as the local root.
        DIR_NAME = System.IO.Directory.GetDirectories(DIRECTORY)
        LabFolderPC.Text = DIRECTORY

        Dim ListViewItemX As ListViewItem


        ListViewItemX = ListView2.Items.Add("..", 0)
        ListViewItemX.SubItems.Add("")
        ListViewItemX.SubItems.Add("")
        ListViewItemX.SubItems.Add("")
        ListViewItemX.SubItems.Add("")

        ' The parent of "C:\Data\Pics" is "C:\Data". The parent of "C:\Data" is "C:", which
        ' ListView2_DoubleClick treats as shorter than three characters, so it shows the drive
        ' list.
        ListViewItemX.ToolTipText = GetFilePath(DIRECTORY)

        TSLLabel.Text = "Get Folders..."
        System.Windows.Forms.Application.DoEvents()


        DIR_BASE = System.IO.Directory.GetDirectories(DIRECTORY)

        For Each SUBFOLDER_NAME In DIR_NAME
            ListViewItemX = ListView2.Items.Add(NOMEFILE(SUBFOLDER_NAME), 0)
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("Folder")
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("")
            ListViewItemX.ToolTipText = DIRECTORY
        Next

        TSLLabel.Text = "Get Files..."
        System.Windows.Forms.Application.DoEvents()

        FILES_BASE = System.IO.Directory.GetFiles(DIRECTORY, "*")

        For Each FILES_NAME In FILES_BASE
            ListViewItemX = ListView2.Items.Add(NOMEFILE(FILES_NAME), 1)
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("File")
            ListViewItemX.SubItems.Add(CStr(System.IO.File.GetCreationTime(FILES_NAME)))
            ListViewItemX.SubItems.Add("")
            ListViewItemX.ToolTipText = DIRECTORY
        Next

        TSLLabel.Text = "Ready..."
        System.Windows.Forms.Application.DoEvents()

        Exit Sub
CATCH_ERROR:
        ' A folder that can't be read leaves the one listed before.
        ToolStripStatusLabel1.Text = Err.Number & Err.Description
        TimerError.Enabled = True
        ' Re-listing happens only when the failed folder differs from the last good one. This
        ' stops the handler from calling itself again on the same folder.
        If Not LabFolderPC.Text = DIRECTORY Then VISUALIZZA_CARTELLE_PC(LabFolderPC.Text)
    End Sub


    ''' <summary>
    ''' Lists the logical drives as folder rows with image 2 and an empty ToolTipText. Their names
    ''' contain ":" at position 2, which ListView2_DoubleClick uses to open a drive directly.
    ''' </summary>
    Private Sub VISUALIZZA_DISCHI_PC()
        ListView2.Items.Clear()

        TSLLabel.Text = "Get Logical Drives..."
        System.Windows.Forms.Application.DoEvents()


        Dim DIR_NAME() As String
        Dim LOGICALDRIVE As String
        Dim ListViewItemX As ListViewItem

        DIR_NAME = System.IO.Directory.GetLogicalDrives()


        For Each LOGICALDRIVE In DIR_NAME
            ListViewItemX = ListView2.Items.Add(LOGICALDRIVE, 2)
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("Folder")
            ListViewItemX.SubItems.Add("")
            ListViewItemX.SubItems.Add("")
            ListViewItemX.ToolTipText = ""
        Next

        TSLLabel.Text = "Ready..."
        System.Windows.Forms.Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Fetches one fixed remote file with FtpWebRequest and writes it to a fixed local path. This
    ''' handler has no Handles clause.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim request As System.Net.FtpWebRequest


        Dim path As String = "ftp://ftp.sample-host.example/sample-host.example/ex1.gif" ' Specify the file in the FTP to download

        request = CType(Net.WebRequest.Create(path), Net.FtpWebRequest)


        request.Credentials = New System.Net.NetworkCredential("<FTP_USERNAME>", "<FTP_PASSWORD>")


        request.KeepAlive = False
        request.UseBinary = True


        request.Method = Net.WebRequestMethods.Ftp.DownloadFile ' Define the method as DOWNLOAD

        Using response As Net.FtpWebResponse = CType(request.GetResponse, Net.FtpWebResponse)


            Using responseStream As IO.Stream = response.GetResponseStream
                Using fs As New IO.FileStream("C:\1.bmp", IO.FileMode.Create)
                    Dim buffer(2047) As Byte
                    Dim read As Integer = 0


                    ' Copies the response in chunks of at most 2048 bytes, writing exactly the
                    ' count each Read returns. The loop ends when Read returns 0 at end of stream,
                    ' after a final zero-length write.
                    Do
                        read = responseStream.Read(buffer, 0, buffer.Length)
                        fs.Write(buffer, 0, read)
                    Loop Until read = 0


                    responseStream.Close()
                    fs.Flush()
                    fs.Close()
                End Using
                responseStream.Close()
            End Using

            response.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Adds a root listing's names and then the file names of one fixed folder to ListView1 without
    ''' clearing it. This handler has no Handles clause.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim s As String
        Dim f As FTPManager.Utilities.FTP.FTPfileInfo
        Dim L As FTPManager.Utilities.FTP.FTPdirectory

        For Each s In ftp.ListDirectory("/")
            ListView1.Items.Add(s, 0)
        Next


        L = ftp.ListDirectoryDetail("/sample-host.example/")
        L = L.GetFiles("")

        For Each f In L
            ListView1.Items.Add(f.Filename, 1)


        Next

    End Sub

    ''' <summary>
    ''' Opens the double-clicked remote folder. ".." uses its stored parent path, and any other row
    ''' joins its path and name with "/". Double-clicking a file row also goes through the folder
    ''' branch.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        INDICE = ListView1.SelectedIndices(0)
        If Not ListView1.Items(INDICE).Text = ".." Then
            VISUALIZZA_CARTELLE(ListView1.Items(INDICE).ToolTipText & "/" & ListView1.Items(INDICE).Text)
        Else
            VISUALIZZA_CARTELLE(ListView1.Items(INDICE).ToolTipText)

        End If

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        VISUALIZZA_CARTELLE("")
    End Sub

    ''' <summary>
    ''' Auto-loads the quick queue named in the registry on the first activation only. A stored path
    ''' that no longer exists produces a message instead.
    ''' </summary>
    Private Sub FrmFTPServer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If PRIMAVOLTA Then
            PRIMAVOLTA = False
            Dim QUI_VAL As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUEQUICK", "")
            If Not QUI_VAL = "" Then
                If System.IO.File.Exists(QUI_VAL) Then
                    LOAD_QUEUE(QUI_VAL)
                Else
                    MsgBox("The Queue you want load doesn't exists anymore, please select another queue")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the host, user and password text boxes so Form1_Load can restore them next time.
    ''' </summary>
    Private Sub FrmFTPServer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_Host", TSTBHost.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_User", TSTBUser.Text)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_Pass", TSTBPass.Text)
    End Sub

    ''' <summary>
    ''' Writing a value first makes sure the registry key exists. Registry.GetValue returns Nothing
    ''' rather than the supplied default when the key itself is missing, so this makes the three
    ''' defaults below apply on a first run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PRIMAVOLTA = True
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "Nothing", "Nothing")


        TSTBHost.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_Host", "ftp.yourwebsite.com")
        TSTBUser.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_User", "username")
        TSTBPass.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_Pass", "password")
        ' Mono sizes the hosted text boxes before their text is set (1 pixel wide); sizing them again mends it.
        TSTBHost.Size = TSTBHost.GetPreferredSize(System.Drawing.Size.Empty)
        TSTBUser.Size = TSTBUser.GetPreferredSize(System.Drawing.Size.Empty)
        TSTBPass.Size = TSTBPass.GetPreferredSize(System.Drawing.Size.Empty)
        ' The form starts disconnected and shows the local C: root, which also sets
        ' LabFolderPC.Text for the queue builders.
        CONNESSO = False
        VISUALIZZA_CARTELLE_PC("c:\")
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash. For "C:\Pics\a.jpg" InStrRev gives 8, so Mid from
    ''' 9 returns "a.jpg". With no backslash InStrRev gives 0 and the whole string comes back.
    ''' </summary>
    Function NOMEFILE(ByVal FILE_STR As String) As String
        'Ricava il nome del file da L\Comics_Alb_Ulteriori\alb_121_2005_1999_elvis-taradactyl DVD-RIP\alb_121.iso
        'e ritorna alb_121.iso
        Dim RISULTATO As String
        RISULTATO = Mid(FILE_STR, InStrRev(FILE_STR, "\") + 1, FILE_STR.Length)
        Return (RISULTATO)

    End Function

    ''' <summary>
    ''' Scans from the end for the first ":" or "\". For a colon it keeps everything up to and
    ''' including it. For a backslash it drops the backslash and what follows, so "C:\Data" gives
    ''' "C:". With neither character present the result is empty.
    ''' </summary>
    Function GetFilePath(ByRef FileName As String) As String 'Removes the file part of a fileName, leaving the path in
        On Error Resume Next
        Dim workName As String
        Dim lCount As Integer
        Dim FindChar As String
        workName = ""
        For lCount = Len(FileName) To 1 Step -1

            FindChar = Mid(FileName, lCount, 1)
            Select Case FindChar
                    'DISK
                Case ":"
                    workName = Microsoft.VisualBasic.Left(FileName, lCount)
                    Return workName
                    'FOLDER
                Case "\"
                    workName = Microsoft.VisualBasic.Left(FileName, lCount - 1)
                    Return workName

            End Select
        Next
        Return workName
    End Function


    ''' <summary>
    ''' Same scan as GetFilePath but with "/" as the separator. "/www/Pics" gives "/www", and "/www"
    ''' gives an empty string for the server root.
    ''' </summary>
    Function GetFilePathWeb(ByRef FileName As String) As String 'Removes the file part of a fileName, leaving the path in
        On Error Resume Next
        Dim workName As String
        Dim lCount As Integer
        Dim FindChar As String
        workName = ""
        For lCount = Len(FileName) To 1 Step -1

            FindChar = Mid(FileName, lCount, 1)
            Select Case FindChar
                    'DISK
                Case ":"
                    workName = Microsoft.VisualBasic.Left(FileName, lCount)
                    Return workName
                    'FOLDER
                Case "/"
                    workName = Microsoft.VisualBasic.Left(FileName, lCount - 1)
                    Return workName

            End Select
        Next
        Return workName
    End Function


    ''' <summary>
    ''' A double-clicked local file is queued for upload straight away, if connected. A folder row
    ''' is opened, a drive row is opened by its own name, and ".." goes to the parent or to the
    ''' drive list.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        INDICE = ListView2.SelectedIndices(0)
        If ListView2.Items(INDICE).SubItems(2).Text = "File" Then

            If CONNESSO = False Then
                MsgBox("No active Server Connection, please press the 'QuickConnect' button to establish a connection", MsgBoxStyle.ApplicationModal & MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If

            Dim quivar As ListViewItem
            quivar = LstQueue.Items.Add(ListView2.Items(INDICE).ToolTipText & "\" & ListView2.Items(INDICE).Text, 3)
            quivar.SubItems.Add(LabFolderWeb.Text & "/" & ListView2.Items(INDICE).Text)
            quivar.ToolTipText = "UPLOAD"


        Else

            If Not ListView2.Items(INDICE).Text = ".." Then
                If Not Mid(ListView2.Items(INDICE).Text, 2, 1) = ":" Then
                    VISUALIZZA_CARTELLE_PC(ListView2.Items(INDICE).ToolTipText & "\" & ListView2.Items(INDICE).Text)
                Else
                    VISUALIZZA_CARTELLE_PC(ListView2.Items(INDICE).Text)
                End If
            Else
                ' Parents shorter than three characters, such as "C:", are drive roots, so the
                ' drive list is shown instead.
                If Len(ListView2.Items(INDICE).ToolTipText) < 3 Then
                    VISUALIZZA_DISCHI_PC()
                Else
                    VISUALIZZA_CARTELLE_PC(ListView2.Items(INDICE).ToolTipText)
                End If
            End If

        End If

    End Sub


    ''' <summary>
    ''' A press while idle starts PROCESS_QUEUE, which runs until the queue ends. A press while it
    ''' runs can arrive only through its DoEvents calls. Such a press sets FERMATUTTO and disables
    ''' the button until END_QUEUE re-enables it.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click, CustomizeToolStripMenuItem.Click
        If PROCESSA_QUEUE = False Then
            FERMATUTTO = False
            PROCESSA_QUEUE = True
            PROCESS_QUEUE()
        Else
            FERMATUTTO = True
            Button6.Text = "Please Wait!"
            Button6.Enabled = False
        End If
    End Sub

    Private Sub TSBConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBConnect.Click

        CONNETTI_FTP()

    End Sub

    Private Sub ClearQueueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearQueueToolStripMenuItem.Click
        On Error Resume Next
        LstQueue.Items.Clear()
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        FILE_UPLOAD()
    End Sub

    ''' <summary>
    ''' Error handlers write to ToolStripStatusLabel1 and enable this timer. The first tick clears
    ''' the message and stops the timer, so each error stays visible for one interval.
    ''' </summary>
    Private Sub TimerError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerError.Tick
        ToolStripStatusLabel1.Text = ""
        TimerError.Enabled = False
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FILE_DOWNLOAD()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        Close()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        FILE_DELETE()

    End Sub

    ''' <summary>
    ''' Queues a CREATEDIR under the server folder currently shown. An empty answer, which InputBox
    ''' also returns on Cancel, queues nothing.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim NUOVA_CARTELLA As String
        Dim ListViewItemX As ListViewItem

        NUOVA_CARTELLA = InputBox("Write Folder you want create", "Create a new folder to Server", "")
        If NUOVA_CARTELLA = "" Then Exit Sub

        ListViewItemX = LstQueue.Items.Add(LabFolderWeb.Text & "/" & NUOVA_CARTELLA, 6)
        ListViewItemX.ToolTipText = "CREATEDIR"

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        FrmAboutFTP.DefInstance.Show()
    End Sub

    Private Sub SaveQueueInformationsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveQueueInformationsToolStripMenuItem.Click
        SAVE_QUEUE()
    End Sub

    Private Sub LoadQueueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadQueueToolStripMenuItem.Click
        OpenFileDialog1.Title = "Select file of Queue"
        OpenFileDialog1.FileName = "Queue.txt"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        LOAD_QUEUE(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Loads the queue saved in registry slot FTP_QUEUE1, which SetQueueToolStripMenuItem1_Click
    ''' writes. If the slot is unset or the file is gone, only a message is shown.
    ''' </summary>
    Private Sub SetQueueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetQueueToolStripMenuItem.Click
        Dim QUI_VAL As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE1", "")
        If System.IO.File.Exists(QUI_VAL) Then
            LOAD_QUEUE(QUI_VAL)
        Else
            MsgBox("File Queue not set or doesn't exist!")
        End If
    End Sub

    ''' <summary>
    ''' Same as the slot 1 loader, for slot FTP_QUEUE2, which SetQueueToolStripMenuItem2_Click
    ''' writes.
    ''' </summary>
    Private Sub LoadQueueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadQueueToolStripMenuItem1.Click
        Dim QUI_VAL As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE2", "")
        If System.IO.File.Exists(QUI_VAL) Then
            LOAD_QUEUE(QUI_VAL)
        Else
            MsgBox("File Queue not set or doesn't exist!")
        End If
    End Sub

    ''' <summary>
    ''' Same as the slot 1 loader, for slot FTP_QUEUE3, which SetQueueToolStripMenuItem3_Click
    ''' writes.
    ''' </summary>
    Private Sub LoadQueueToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadQueueToolStripMenuItem2.Click
        Dim QUI_VAL As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE3", "")
        If System.IO.File.Exists(QUI_VAL) Then
            LOAD_QUEUE(QUI_VAL)
        Else
            MsgBox("File Queue not set or doesn't exist!")
        End If
    End Sub

    ''' <summary>
    ''' Only records the chosen file's path in slot FTP_QUEUE1. The file is neither read nor checked
    ''' here.
    ''' </summary>
    Private Sub SetQueueToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetQueueToolStripMenuItem1.Click
        OpenFileDialog1.Title = "Select File for Default Queue "
        OpenFileDialog1.FileName = "Queue.txt"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE1", OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Records the chosen path in slot FTP_QUEUE2 for LoadQueueToolStripMenuItem1_Click.
    ''' </summary>
    Private Sub SetQueueToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetQueueToolStripMenuItem2.Click
        OpenFileDialog1.Title = "Select File for Default Queue "
        OpenFileDialog1.FileName = "Queue.txt"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE2", OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Records the chosen path in slot FTP_QUEUE3 for LoadQueueToolStripMenuItem2_Click.
    ''' </summary>
    Private Sub SetQueueToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetQueueToolStripMenuItem3.Click
        OpenFileDialog1.Title = "Select File for Default Queue "
        OpenFileDialog1.FileName = "Queue.txt"
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\eXtremeMovieManager", "FTP_QUEUE3", OpenFileDialog1.FileName)
    End Sub
End Class
