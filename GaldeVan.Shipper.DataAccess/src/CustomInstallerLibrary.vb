' Installer helpers that write files and folders to disk and remove them again, logging each step
' to an optional StreamWriter that may be Nothing. The resource-name overload looks up an embedded
' manifest resource and passes its stream to the stream overload, which copies it in 1 KB blocks.
' The create methods log failures and rethrow them, while the delete methods log and swallow them
' so an uninstall can keep going. DeleteFile leaves alone files written after the install date,
' and DeleteFolder climbs upward removing parents that have become empty.
Option Strict On
Imports System
Imports System.IO
Imports System.Windows.Forms

Public Class CustomInstallerLibrary

    Public Shared Sub CreateFile(ByVal resourceName As String, ByVal filepath As String, ByVal log As StreamWriter)
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        ' The prefix is the namespace of the first type GetTypes returns, so the lookup name
        ' becomes e.g. "Ns.readme.txt"; an unmatched name gives Nothing, which the stream overload
        ' ignores.
        Dim rootNamespace As String = executingAssembly.GetTypes()(0).Namespace
        Using resource As Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(String.Format("{0}.{1}", rootNamespace, resourceName))
            CreateFile(resource, filepath, log)
        End Using
    End Sub

    Public Shared Sub CreateFile(ByVal resource As Stream, ByVal filepath As String, ByVal log As StreamWriter)
        Try

            ' A missing resource or empty path returns silently, with nothing logged.
            If resource Is Nothing Then Return
            If filepath = String.Empty Then Return

            ' When the target directory does not exist nothing is written or logged, so callers
            ' create the folder first.
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(filepath)) Then
                If Not log Is Nothing Then
                    log.WriteLine("Creating file {0}.", filepath)
                End If
                Dim f As System.IO.FileStream
                Try
                    ' OpenWrite keeps an existing file's bytes, so SetLength(0) empties it;
                    ' otherwise a shorter resource would leave old trailing bytes behind.
                    f = System.IO.File.OpenWrite(filepath)
                    f.SetLength(0)

                    Dim readCount As Int32
                    Dim bytes(1023) As Byte
                    ' Rewinding requires a seekable stream and lets the same stream be written
                    ' more than once.
                    resource.Position = 0
                    ' Reads until Read returns 0; a 2500-byte resource is written as 1024, 1024
                    ' and 452 bytes.
                    readCount = resource.Read(bytes, 0, 1024)
                    While readCount > 0
                        f.Write(bytes, 0, readCount)
                        readCount = resource.Read(bytes, 0, 1024)
                    End While
                Finally
                    ' f stays Nothing when OpenWrite itself threw.
                    If Not f Is Nothing Then f.Close()
                End Try
            End If
        Catch ex As Exception
            If Not log Is Nothing Then
                log.WriteLine(ex.ToString())
            End If
            Throw
        End Try
    End Sub


    Public Shared Sub CreateTextFile(ByVal source As String, ByVal filepath As String, ByVal log As StreamWriter)
        Try

            If filepath = String.Empty Then Return

            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(filepath)) Then
                If Not log Is Nothing Then
                    log.WriteLine("Creating file {0}.", filepath)
                End If
                Dim f As StreamWriter
                Try
                    ' CreateText overwrites any existing file and writes UTF-8, so no truncation
                    ' step is needed here.
                    f = System.IO.File.CreateText(filepath)
                    f.Write(source)
                Finally
                    If Not f Is Nothing Then f.Close()
                End Try
            End If
        Catch ex As Exception
            If Not log Is Nothing Then
                log.WriteLine(ex.ToString())
            End If
            Throw
        End Try
    End Sub

    Public Shared Sub CreateFolder(ByVal folder As String, ByVal log As StreamWriter)
        Try
            If Not System.IO.Directory.Exists(folder) Then
                If Not log Is Nothing Then
                    log.WriteLine("Creating folder {0}.", folder)
                End If
                System.IO.Directory.CreateDirectory(folder)
            End If
        Catch ex As Exception
            If Not log Is Nothing Then
                log.WriteLine(ex.ToString())
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DateTime.MinValue turns off the modification check, so the file is always deleted if
    ''' present.
    ''' </summary>
    Public Shared Sub DeleteFile(ByVal filepath As String, ByVal log As StreamWriter)
        DeleteFile(filepath, DateTime.MinValue, log)
    End Sub

    Public Shared Sub DeleteFile(ByVal filepath As String, ByVal installDate As DateTime, ByVal log As StreamWriter)
        DeleteFile(filepath, installDate, False, log)
    End Sub

    Public Shared Sub DeleteFile(ByVal filepath As String, ByVal installDate As DateTime, ByVal prompt As Boolean, ByVal log As StreamWriter)
        Try
            Dim fileinfo As FileInfo = New FileInfo(filepath)
            If fileinfo.Exists Then
                ' Runs only when an install date was given and the file's UTC write time is later;
                ' installDate is compared as-is, so it should be UTC.
                If (DateTime.Compare(installDate, DateTime.MinValue) > 0) AndAlso (DateTime.Compare(fileinfo.LastWriteTimeUtc, installDate) > 0) Then
                    If prompt Then
                        ' Either answer still deletes the file below; Yes only adds a backup
                        ' first.
                        Dim result As DialogResult = MessageBox.Show(String.Format("{0} has changed since it was installed. Would you like to keep a backup copy?", filepath), "Shipper Uninstall", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If result = DialogResult.Yes Then
                            ' "app.config" becomes "app.bak"; an existing backup of that name is
                            ' replaced.
                            Dim backupFilepath As String = System.IO.Path.ChangeExtension(filepath, ".bak")
                            If System.IO.File.Exists(backupFilepath) Then
                                System.IO.File.Delete(backupFilepath)
                            End If
                            System.IO.File.Copy(filepath, backupFilepath)
                            MessageBox.Show(String.Format("A backup copy of {0} was made in folder {1}", System.IO.Path.GetFileName(filepath), System.IO.Path.GetDirectoryName(filepath)), "Shipper Uninstall", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            If Not log Is Nothing Then
                                log.WriteLine("File {0} modified...user requested backup.", filepath)
                            End If
                        End If
                    Else
                        If Not log Is Nothing Then
                            log.WriteLine("File {0} modified...not deleted.", filepath)
                        End If
                        ' Without prompting, a modified file is kept rather than deleted.
                        Exit Sub
                    End If
                End If

                If Not log Is Nothing Then
                    log.WriteLine("Deleting file {0}.", filepath)
                End If
                System.IO.File.Delete(filepath)
            End If
        Catch ex As Exception
            ' Errors are logged but not rethrown.
            If Not log Is Nothing Then
                log.WriteLine(ex.ToString())
            End If
        End Try
    End Sub

    Public Shared Sub DeleteFolder(ByVal folder As String, ByVal deleteFiles As Boolean, ByVal log As StreamWriter)
        Try
            If Not deleteFiles Then
                ' GetFiles throws for a missing folder, which the outer catch logs.
                If System.IO.Directory.GetFiles(folder).Length > 0 OrElse System.IO.Directory.GetDirectories(folder).Length > 0 Then
                    If Not log Is Nothing Then
                        log.WriteLine("Folder {0} is not empty; DeleteFolder stopped.", folder)
                    End If
                    Exit Sub
                End If
            End If
            Try
                If Not log Is Nothing Then
                    log.WriteLine("Deleting folder {0}.", folder)
                End If
                If System.IO.Directory.Exists(folder) Then
                    System.IO.Directory.Delete(folder, True)
                End If
                ' Moves to the parent, e.g. C:\A\B to C:\A, and recurses with deleteFiles False so
                ' only parents left empty are removed, stopping at the first non-empty one.
                folder = System.IO.Path.GetDirectoryName(folder)
                ' Stops at the drive root, or at an empty parent for a relative path, so the climb
                ' never tries to delete a root.
                If folder = System.IO.Path.GetPathRoot(folder) Then
                    If Not log Is Nothing Then
                        log.WriteLine("Reached root directory {0}; DeleteFolder stopped.", folder)
                    End If
                    Exit Sub
                ElseIf folder = String.Empty Then
                    If Not log Is Nothing Then
                        log.WriteLine("Reached root directory.; DeleteFolder stopped.")
                    End If
                    Exit Sub
                End If
                DeleteFolder(folder, False, log)
            Catch nested As Exception
                If Not log Is Nothing Then
                    log.WriteLine(nested.ToString())
                End If
            End Try
        Catch ex As Exception
            If Not log Is Nothing Then
                log.WriteLine(ex.ToString())
            End If
        End Try
    End Sub
End Class
