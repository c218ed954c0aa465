' Appends timestamped text lines to a log file. Open creates an appending writer, and every other
' member checks IsOpen first, so calls made before Open, after Close or after a failed Open
' silently do nothing. Errors are swallowed throughout.
Option Explicit On
Option Strict Off

Imports System.IO

Public Class clsLog
    Private m_File As StreamWriter = Nothing
    Private m_bDebugOutput As Boolean = True
    Private m_strFilename As String = ""

    Public Sub Open(ByVal strFilename As String)
        ' Opening twice keeps the first file; the second name is ignored.
        If (IsOpen() = True) Then Exit Sub
        Try
            ' True appends to an existing file rather than overwriting it.
            m_File = New StreamWriter(strFilename, True)
            m_strFilename = strFilename
        Catch ex As Exception
            ' On failure the log stays closed, so later writes are ignored.
            m_strFilename = ""
            m_File = Nothing
        End Try
    End Sub

    Public Sub Close()
        If (IsOpen() = False) Then Exit Sub
        Try
            m_strFilename = ""
            m_File.Close()
        Catch ex As Exception
            'Do nothing
        Finally
            ' Cleared in Finally so IsOpen reports closed even if Close throws.
            m_File = Nothing
        End Try
    End Sub

    Public Sub Flush()
        If (IsOpen() = False) Then Exit Sub
        Try
            m_File.Flush()
        Catch ex As Exception
            'Do nothing

        End Try
    End Sub

    Public Sub Write(ByVal strText As String, Optional ByVal bFlush As Boolean = True)
        If (IsOpen() = False) Then Exit Sub

        Try
            ' Short date plus time to ten-thousandths of a second, separated from the text by " :
            ' ".
            Dim strDateTime As String = Now.ToShortDateString & " " & Now.ToString("HH:mm:ss.ffff")
            Dim strLine As String = strDateTime & " : " & strText

            m_File.WriteLine(strLine)

        Catch ex As Exception
            'Do nothing
        End Try

        ' Runs even when WriteLine failed; flushing every line by default keeps the file current.
        If (bFlush = True) Then Flush()

    End Sub

    Public Function IsOpen() As Boolean
        Return Not (m_File Is Nothing)
    End Function

    Public Property DebugOutput() As Boolean
        Get
            Return m_bDebugOutput
        End Get
        Set(ByVal Value As Boolean)
            m_bDebugOutput = Value
        End Set
    End Property

    Public Function Filename() As String
        Return (m_strFilename)
    End Function

End Class
