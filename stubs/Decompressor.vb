' Stand-in for the Windows RAR library wrapper that the program was written against, which
' cannot be had here. It does the real work through the NuGet package SharpCompress, with only
' the members that the program calls.
Imports System.IO
Imports SharpCompress.Archives.Rar
Imports SharpCompress.Readers

Public Class Decompressor

    ''' <summary>What the Unpacking handler answers; the program's handler leaves it as it is.</summary>
    Public Enum RarDisposition
        [Continue] = 0
    End Enum

    Public Class RAREntry
        ''' <summary>Path inside the archive, sub-folders separated by '\'.</summary>
        Public FileName As String
    End Class

    Public Event Unpacking(ByVal TotalSize As Long, ByVal UnpackedSize As Long, ByRef Disposition As RarDisposition)

    Public RARFiles As New List(Of RAREntry)
    Public RARTotalFiles As Integer = 0

    Private m_strFilename As String
    Private m_strPassword As String = ""

    ''' <summary>Opens the archive from its first volume and lists its files; throws when it cannot be read.</summary>
    Public Sub New(ByVal strFilename As String)
        m_strFilename = strFilename
        Using rar As RarArchive = OpenArchive()
            For Each entry As RarArchiveEntry In rar.Entries
                If Not entry.IsDirectory Then RARFiles.Add(New RAREntry With {.FileName = entry.Key.Replace("/", "\")})
            Next
        End Using
    End Sub

    Public Sub SetPromptPassword(ByVal strPassword As String)
        m_strPassword = strPassword
    End Sub

    ''' <summary>Extracts every file under strFolder, keeping sub-folders and overwriting older copies.</summary>
    Public Sub UnPackAll(ByVal strFolder As String)
        RARTotalFiles = 0
        Using rar As RarArchive = OpenArchive()
            Dim lTotal As Long = 0, lDone As Long = 0
            For Each entry As RarArchiveEntry In rar.Entries
                If entry.IsEncrypted AndAlso m_strPassword = "" Then Throw New IOException("RAR needs password: " & entry.Key)
                lTotal += entry.Size
            Next
            Dim buffer(65535) As Byte
            For Each entry As RarArchiveEntry In rar.Entries
                Dim strTarget As String = Path.Combine(strFolder.TrimEnd("\"c, "/"c), entry.Key.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar))
                If entry.IsDirectory Then
                    Directory.CreateDirectory(strTarget)
                    Continue For
                End If
                Directory.CreateDirectory(Path.GetDirectoryName(strTarget))
                Dim crc As UInteger
                Using input As Stream = entry.OpenEntryStream(), target As FileStream = File.Create(strTarget), output As New SharpCompress.Crypto.Crc32Stream(target)
                    Dim n As Integer = input.Read(buffer, 0, buffer.Length)
                    Do While n > 0
                        output.Write(buffer, 0, n)
                        lDone += n
                        RaiseEvent Unpacking(lTotal, lDone, RarDisposition.Continue)
                        n = input.Read(buffer, 0, buffer.Length)
                    Loop
                    crc = output.Crc
                End Using
                If crc <> CUInt(entry.Crc) Then
                    File.Delete(strTarget)
                    Throw New IOException("CRC/password error: " & entry.Key)
                End If
                RARTotalFiles += 1
            Next
        End Using
    End Sub

    ''' <summary>No archive stays open between calls, so there is nothing left to release.</summary>
    Public Sub Close()
    End Sub

    ''' <summary>Later volumes (.partN.rar, .rNN) are found by SharpCompress; .001 splits are listed here.</summary>
    Private Function OpenArchive() As RarArchive
        Dim first As New FileInfo(m_strFilename)
        Dim options As New ReaderOptions With {.Password = If(m_strPassword = "", Nothing, m_strPassword)}
        If Not first.Extension.Equals(".001") Then Return RarArchive.Open(first, options)
        Dim volumes As New List(Of FileInfo)
        Dim part As FileInfo = first
        Do While part.Exists
            volumes.Add(part)
            part = New FileInfo(Path.ChangeExtension(first.FullName, (volumes.Count + 1).ToString("000")))
        Loop
        Return RarArchive.Open(volumes, options)
    End Function

End Class
