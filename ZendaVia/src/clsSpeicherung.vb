' Stores text as the single entry of a ZIP archive whose first four bytes are replaced, and reads
' such files back by restoring those bytes. SaveFile and ReadFile only work as a pair, because a
' saved file no longer starts with the signature ZipArchive expects.
Imports System.IO
Imports System.IO.Compression

Public Class clsSpeicherung

    Private Const INFILE_NAME As String = "txt"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function SaveFile(Filename As String, Content As String) As Boolean
        Try
            Dim buf As Byte()
            Using ms As New MemoryStream()
                Using zip As New ZipArchive(ms, ZipArchiveMode.Create)
                    ' write the Content
                    Dim entry As ZipArchiveEntry = zip.CreateEntry(INFILE_NAME)
                    Using sw As New StreamWriter(entry.Open())
                        sw.Write(Content)
                    End Using
                End Using
                ' ms.ToArray runs only after the archive is disposed, because ZipArchive writes
                ' its central directory on dispose; reading earlier would give an incomplete
                ' archive.
                buf = ms.ToArray()
            End Using
            If buf.Length >= 4 Then
                buf(0) = &H4B
                buf(1) = &H4F
                buf(2) = &H4C
                buf(3) = &H20 ' Leerschlag
            End If
            File.WriteAllBytes(Filename, buf)
            Return True
        Catch
            Return False
        End Try
    End Function
    Public Function ReadFile(Filename As String, ByRef Content As String) As Boolean
        Try
            Dim buf As Byte() = File.ReadAllBytes(Filename)
            If buf.Length >= 4 Then
                ' Puts back the standard ZIP local-file-header signature that SaveFile overwrote.
                buf(0) = &H50
                buf(1) = &H4B
                buf(2) = &H3
                buf(3) = &H4
            End If
            Using ms As New MemoryStream(buf)
                ' get the zip file from memory stream
                Using zip As New ZipArchive(ms, ZipArchiveMode.Read)
                    ' read the contents
                    Dim entry As ZipArchiveEntry = zip.GetEntry(INFILE_NAME)
                    ' If there is no txt entry, entry is Nothing and this line throws, so the
                    ' Catch returns False and Content keeps its previous value.
                    Using sr As New StreamReader(entry.Open())
                        Content = sr.ReadToEnd()
                        Return True
                    End Using
                End Using
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function

End Class
