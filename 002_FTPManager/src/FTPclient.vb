Imports System.Text.RegularExpressions

Namespace Utilities.FTP

    ''' <summary>
    ''' A client for one FTP server over System.Net.FtpWebRequest. Hostname may carry a port, such
    ''' as 127.0.0.1:2121; every path is taken from the server's root, "" being the root itself.
    ''' </summary>
    Public Class FTPclient

        Public Hostname As String
        Public Username As String
        Public Password As String

        Private Function CreateRequest(ByVal path As String, ByVal method As String) As Net.FtpWebRequest
            Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create("ftp://" & Hostname & "/" & path.TrimStart("/"c)), Net.FtpWebRequest)
            request.Credentials = New Net.NetworkCredential(Username, Password)
            request.KeepAlive = False
            request.UseBinary = True
            request.Method = method
            Return request
        End Function

        Private Function ReadLines(ByVal directory As String, ByVal method As String) As List(Of String)
            Dim lines As New List(Of String)
            Using response As Net.WebResponse = CreateRequest(directory & "/", method).GetResponse, reader As New IO.StreamReader(response.GetResponseStream)
                Do Until reader.EndOfStream
                    lines.Add(reader.ReadLine)
                Loop
            End Using
            Return lines
        End Function

        Public Function ListDirectory(ByVal directory As String) As List(Of String)
            Return ReadLines(directory, Net.WebRequestMethods.Ftp.ListDirectory)
        End Function

        ''' <summary>
        ''' Returns Nothing when the server can't be reached or refuses to list the folder.
        ''' </summary>
        Public Function ListDirectoryDetail(ByVal directory As String) As FTPdirectory
            Try
                Return New FTPdirectory(ReadLines(directory, Net.WebRequestMethods.Ftp.ListDirectoryDetails), directory)
            Catch ex As Net.WebException
                Return Nothing
            End Try
        End Function

        Public Sub Upload(ByVal localFile As String, ByVal targetFile As String)
            Dim request As Net.FtpWebRequest = CreateRequest(targetFile, Net.WebRequestMethods.Ftp.UploadFile)
            Using source As IO.Stream = IO.File.OpenRead(localFile), target As IO.Stream = request.GetRequestStream
                source.CopyTo(target)
            End Using
            request.GetResponse.Close()
        End Sub

        ''' <summary>
        ''' Without permitOverwrite an existing local file is kept and an IOException is thrown.
        ''' </summary>
        Public Sub Download(ByVal sourceFile As String, ByVal localFile As String, ByVal permitOverwrite As Boolean)
            Using response As Net.WebResponse = CreateRequest(sourceFile, Net.WebRequestMethods.Ftp.DownloadFile).GetResponse, target As New IO.FileStream(localFile, If(permitOverwrite, IO.FileMode.Create, IO.FileMode.CreateNew))
                response.GetResponseStream.CopyTo(target)
            End Using
        End Sub

        Public Function FtpCreateDirectory(ByVal path As String) As Boolean
            Return Execute(path, Net.WebRequestMethods.Ftp.MakeDirectory)
        End Function

        Public Function FtpDelete(ByVal file As String) As Boolean
            Return Execute(file, Net.WebRequestMethods.Ftp.DeleteFile)
        End Function

        Public Function FtpDeleteDirectory(ByVal path As String) As Boolean
            Return Execute(path, Net.WebRequestMethods.Ftp.RemoveDirectory)
        End Function

        ''' <summary>
        ''' False when the server refuses the command.
        ''' </summary>
        Private Function Execute(ByVal path As String, ByVal method As String) As Boolean
            Try
                CreateRequest(path, method).GetResponse.Close()
                Return True
            Catch ex As Net.WebException
                Return False
            End Try
        End Function

    End Class

    ''' <summary>
    ''' The entries of one server folder, read from the Unix-style lines of a LIST answer.
    ''' </summary>
    Public Class FTPdirectory
        Inherits List(Of FTPfileInfo)

        ' Permissions, links, owner, group, size, then "Mon d hh:mm" for recent files or
        ' "Mon d yyyy" for older ones, then the name.
        Private Shared ReadOnly UnixLine As New Regex("^([-dl][-rwxsStT]{9})\s+\d+\s+\S+\s+\S+\s+(\d+)\s+(\w{3}\s+\d{1,2}\s+(?:\d{1,2}:\d{2}|\d{4}))\s+(.+)$")

        Public Sub New()
        End Sub

        Friend Sub New(ByVal lines As List(Of String), ByVal path As String)
            For Each line As String In lines
                Dim found As Match = UnixLine.Match(line)
                If found.Success Then
                    Dim entry As New FTPfileInfo
                    entry.Permission = found.Groups(1).Value
                    entry.Size = CLng(found.Groups(2).Value)
                    entry.FileDateTime = ParseDate(Regex.Replace(found.Groups(3).Value, "\s+", " "))
                    entry.Filename = found.Groups(4).Value
                    entry.Path = path
                    Add(entry)
                End If
            Next
        End Sub

        ''' <summary>
        ''' A date with a time has no year: it is the latest such date that is not in the future.
        ''' </summary>
        Private Shared Function ParseDate(ByVal stamp As String) As Date
            If Not stamp.Contains(":") Then Return Date.ParseExact(stamp, "MMM d yyyy", Globalization.CultureInfo.InvariantCulture)
            Dim result As Date = Date.ParseExact(stamp, "MMM d H:mm", Globalization.CultureInfo.InvariantCulture)
            If result > Now.AddDays(1) Then result = result.AddYears(-1)
            Return result
        End Function

        Public Function GetDirectories() As FTPdirectory
            Dim result As New FTPdirectory
            result.AddRange(FindAll(Function(entry) entry.Permission.StartsWith("d")))
            Return result
        End Function

        ''' <summary>
        ''' The files whose name ends with ext; "" gives every file.
        ''' </summary>
        Public Function GetFiles(ByVal ext As String) As FTPdirectory
            Dim result As New FTPdirectory
            result.AddRange(FindAll(Function(entry) Not entry.Permission.StartsWith("d") AndAlso entry.Filename.EndsWith(ext, StringComparison.OrdinalIgnoreCase)))
            Return result
        End Function

    End Class

    Public Class FTPfileInfo
        Public Filename As String
        Public Size As Long
        Public FileDateTime As Date
        Public Permission As String
        ''' <summary>The folder that was listed, such as "" or "/site/images".</summary>
        Public Path As String
    End Class

End Namespace
