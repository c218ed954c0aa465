' Shared helpers for the program: reading and writing text files, splitting paths into folder,
' name and extension, recognising PAR2 volume names and set names, matching star wildcards, and
' storing lists and column widths as pipe-separated strings. The path helpers scan backwards from
' the end of the string and stop at the first character IsPathSeparator accepts, and
' MakeSuffixFilename combines three of them to build a free numbered filename. Combo boxes hold
' SELROZAListItem objects so that a numeric value travels with each shown text. Errors are
' reported through SELROZAThrowException, which always throws, so String2File, and File2String
' when asked, surface failures as exceptions.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices

Module modUtils
    ''' <summary>
    ''' Managed copy of the shell's file-operation block passed to SHFileOperation; the fields must
    ''' stay in this order for the call to read them correctly.
    ''' </summary>
    Private Structure SHFILEOPSTRUCT

        Dim hwnd As IntPtr
        Dim wFunc As Integer
        Dim pFrom As String
        Dim pTo As String
        Dim fFlags As Short
        Dim fAnyOperationsAborted As Boolean
        Dim hNameMappings As IntPtr
        Dim lpszProgressTitle As String

    End Structure

    ''' <summary>
    ''' The ANSI entry point is bound, so the strings in the structure are marshalled as ANSI text.
    ''' </summary>
    Private Declare Function SHFileOperation Lib "shell32.dll" _
     Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

    'Win32 declararations
    Private Const FO_DELETE As Short = &H3S
    ''' <summary>
    ''' With this flag a delete goes to the Recycle Bin instead of removing the file for good.
    ''' </summary>
    Private Const FOF_ALLOWUNDO As Short = &H40S
    ''' <summary>
    ''' Suppresses the shell's confirmation dialog, so the delete runs without asking the user.
    ''' </summary>
    Private Const FOF_NOCONFIRMATION As Short = &H10S

    ''' <summary>
    ''' Writes strData to strFilename, replacing any existing content. With bAltEncoding the
    ''' system's default code page is used; otherwise the StreamWriter default, UTF-8 without a byte
    ''' order mark, applies.
    ''' </summary>
    Public Function String2File(ByVal strFilename As String, ByVal strData As String, Optional ByVal bAltEncoding As Boolean = False) As Boolean

        Dim swr As IO.StreamWriter = Nothing

        Try
            If bAltEncoding Then
                swr = New IO.StreamWriter(strFilename, False, System.Text.Encoding.Default)
            Else
                swr = New IO.StreamWriter(strFilename)
            End If
            swr.Write(strData)
            swr.Flush()
        Catch ex As Exception
            ' SELROZAThrowException always throws, so a failure reaches the caller as an exception
            ' carrying the file name. The Finally block still closes the writer first.
            SELROZAThrowException("[String2File]", "Error opening file """ & strFilename & """.", , ex)
            Return False
        Finally
            Try
                ' Close releases the file, and any error it raises is discarded.
                If swr IsNot Nothing Then swr.Close()
            Catch exInner As Exception
            End Try
            swr = Nothing
        End Try

        Return True

    End Function

    ''Gets complete textfile into a single string
    Public Function File2String(ByVal strFilename As String, ByVal bAltEncoding As Boolean, Optional ByVal bIgnoreError As Boolean = True) As String

        ' Reads the whole file as one string. With bIgnoreError left True, a failed open or read
        ' returns "", which looks the same as an empty file.
        Dim srdFile As System.IO.StreamReader = Nothing

        Try
            If bAltEncoding Then
                srdFile = New System.IO.StreamReader(strFilename, System.Text.Encoding.Default)
            Else
                srdFile = New System.IO.StreamReader(strFilename)
            End If
            Dim strAllText As String = srdFile.ReadToEnd()
            Return strAllText
        Catch ex As Exception
            If Not bIgnoreError Then
                ' Only when the caller asks for errors is the failure rethrown with the file name
                ' added.
                SELROZAThrowException("[File2String]", "Error opening file """ & strFilename & """.", , ex)
            End If
            Return ""
        Finally
            Try
                If srdFile IsNot Nothing Then srdFile.Close()
            Catch exInner As Exception
            End Try
            srdFile = Nothing
        End Try

    End Function

    ''' <summary>
    ''' The characters that separate folders in a path: the backslash the program writes, and the
    ''' platform's own separator, which paths returned by the system use.
    ''' </summary>
    Public ReadOnly PathSeparators() As Char = {"\"c, IO.Path.DirectorySeparatorChar}

    Public Function IsPathSeparator(ByVal ch As Char) As Boolean
        Return Array.IndexOf(PathSeparators, ch) >= 0
    End Function

    Public Function GetExtentionOnly(ByVal strFullFilename As String) As String

        Dim i As Integer

        ' Scans from the end, so "archive.tar.gz" gives "gz" and "file." gives "".
        For i = strFullFilename.Length - 1 To 0 Step -1
            ' Stopping at the last backslash (or the platform's separator) keeps a dot in a folder
            ' name from counting as the extension, so "C:\a.b\file" gives "".
            If IsPathSeparator(strFullFilename(i)) Then Return ""
            If strFullFilename(i) = "." Then
                Return strFullFilename.Substring(i + 1, strFullFilename.Length - i - 1)
            End If
        Next

        Return ""

    End Function

    Public Function GetFilenameOnly(ByVal strFullFilename As String) As String

        Dim i As Integer

        ' A name without a backslash (or the platform's separator) returns "", unlike OnlyFilename,
        ' which returns the input.
        For i = strFullFilename.Length - 1 To 0 Step -1
            ' "C:\dl\a.txt" gives "a.txt"; a path ending in a separator gives "".
            If IsPathSeparator(strFullFilename(i)) Then
                Return strFullFilename.Substring(i + 1, strFullFilename.Length - i - 1)
            End If
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Whole hours, minutes and seconds, so a job of one day and five minutes shows as "24:05:00".
    ''' </summary>
    Public Function DurationText(ByVal ts As TimeSpan) As String
        Return Int(ts.TotalHours).ToString("00") & ":" & ts.Minutes.ToString("00") & ":" & ts.Seconds.ToString("00")
    End Function

    Public Function GetPathOnly(ByVal strFullFilename As String) As String

        Dim i As Integer

        ' The result keeps its trailing separator, so "C:\dl\a.txt" gives "C:\dl\".
        For i = strFullFilename.Length - 1 To 0 Step -1
            ' A path without any separator gives "".
            If IsPathSeparator(strFullFilename(i)) Then
                Return strFullFilename.Substring(0, i + 1)
            End If
        Next

        Return ""

    End Function

    ''' <summary>
    ''' Accepts names ending in ".par2". If ".vol" appears after the first character, the part
    ''' between it and ".par2" may hold only digits and exactly one plus sign. For
    ''' "a.vol03+04.par2", nIndex is 1 and strRest is Substring(5, 15 - 1 - 9) = "03+04", which
    ''' passes.
    ''' </summary>
    Public Function IsValidPAR2File(ByVal strFilename As String) As Boolean

        If strFilename.Length < 5 Then Return False
        If Not strFilename.ToLower.EndsWith(".par2") Then Return False

        Dim nIndex As Integer = strFilename.ToLower.LastIndexOf(".vol")
        If nIndex > 0 Then
            Dim strRest As String = strFilename.Substring(nIndex + 4, strFilename.Length - nIndex - 9)
            If CharCount(strRest, "0123456789+") <> strRest.Length Then Return False
            If CharCount(strRest, "+") <> 1 Then Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns the name without ".par2" and without a well-formed ".volNN+NN" tag, so
    ''' "movie.vol03+04.par2" and "movie.par2" both give "movie". A ".vol" part that breaks the
    ''' digit-and-one-plus rule stays in the set name.
    ''' </summary>
    Public Function GetSetName(ByVal strFilename As String) As String

        If Not strFilename.ToLower.EndsWith(".par2") Then Return ""

        Dim strTemp As String
        strTemp = strFilename.Substring(0, strFilename.Length - 5)

        Dim nPos As Integer = strTemp.ToLower.LastIndexOf(".vol")
        If nPos < 0 Then Return strTemp

        Dim strVol As String
        strVol = strTemp.Substring(nPos + 4, strTemp.Length - nPos - 4)
        If strVol.Length = 0 Then Return strTemp
        If CharCount(strVol, "0123456789+") <> strVol.Length Then Return strTemp
        If CharCount(strVol, "+") <> 1 Then Return strTemp

        ' nPos marks the last ".vol", so any earlier ".vol" in the name is kept.
        Return strTemp.Substring(0, nPos)

    End Function

    ''' <summary>
    ''' Suffixes are tried in list order, and the first one that matches and leaves a non-empty
    ''' trimmed name wins, so "Movie CD1" with suffix "cd1" gives "Movie". The comparison ignores
    ''' case.
    ''' </summary>
    Public Function NormalizeFolderName(ByVal strFolder As String, ByRef arrSuffixes As ArrayList, ByVal bTrimCharsAfterNumber As Boolean) As String

        For Each strSufix As String In arrSuffixes
            If strFolder.ToLower.EndsWith(strSufix.ToLower) AndAlso CBool(strFolder.Length > strSufix.Length) Then
                Dim strFoundFolder As String = strFolder.Substring(0, strFolder.Length - strSufix.Length).Trim
                If strFoundFolder.Length > 0 Then Return strFoundFolder
            End If
        Next

        ' None of the suffixes found any match. Try trimming last char if last two charss are a number and the letter a, b, c or d

        If bTrimCharsAfterNumber Then
            ' Fallback example: "Part2a" ends in a digit followed by one of a to d, so it becomes
            ' "Part2". "Part2e" is returned unchanged.
            If CBool(strFolder.Length >= 2) Then
                If CBool(CharCount(strFolder.Substring(strFolder.Length - 2, 1), "0123456789") = 1) Then
                    If CBool(CharCount(strFolder.ToLower.Substring(strFolder.Length - 1, 1), "abcd") = 1) Then
                        Return strFolder.Substring(0, strFolder.Length - 1)
                    End If
                End If
            End If
        End If

        Return strFolder

    End Function

    ''' <summary>
    ''' Counts how many characters of Source appear anywhere in Chars, using 1-based Mid and InStr.
    ''' CharCount("03+04", "+") is 1, and an empty Source gives 0.
    ''' </summary>
    Public Function CharCount(ByVal Source As String, ByVal Chars As String) As Integer

        Dim nCount As Integer = 0
        Dim nIndex As Integer

        For nIndex = 1 To Len(Source)
            If InStr(Chars, Mid(Source, nIndex, 1)) > 0 Then nCount += 1
        Next

        Return nCount

    End Function

    ''' <summary>
    ''' Keeps, in order, only the characters found in Chars, so KeepChars("a1b2", "0123456789")
    ''' gives "12".
    ''' </summary>
    Public Function KeepChars(ByVal Source As String, ByVal Chars As String) As String

        Dim strReturn As String = ""
        Dim nIndex As Integer
        Dim strThis As String

        For nIndex = 0 To Source.Length - 1
            strThis = Source.Chars(nIndex)
            If Chars.IndexOf(strThis) >= 0 Then strReturn = strReturn & strThis
        Next

        Return strReturn

    End Function

    ''' <summary>
    ''' The inverse of KeepChars: RemoveChars("a1b2", "0123456789") gives "ab".
    ''' </summary>
    Public Function RemoveChars(ByVal Source As String, ByVal Chars As String) As String

        Dim strReturn As String = ""
        Dim nIndex As Integer
        Dim strThis As String

        For nIndex = 0 To Source.Length - 1
            strThis = Source.Chars(nIndex)
            If Chars.IndexOf(strThis) < 0 Then strReturn = strReturn & strThis
        Next

        Return strReturn

    End Function

    ''' <summary>
    ''' Empty input stays empty rather than becoming a bare separator. Otherwise one platform
    ''' separator is appended when the last character is not already a separator.
    ''' </summary>
    Public Function AddBackslash(ByVal strSource As String) As String

        If strSource = "" Then Return strSource

        If Not IsPathSeparator(strSource(strSource.Length - 1)) Then
            Return strSource & IO.Path.DirectorySeparatorChar
        End If

        Return strSource

    End Function

    Public Function RemoveBackslash(ByVal strSource As String) As String

        ' Removes only one trailing backslash (or platform separator).
        If strSource.Length = 0 OrElse Not IsPathSeparator(strSource(strSource.Length - 1)) Then Return strSource
        Return strSource.Substring(0, strSource.Length - 1)

    End Function

    ''' <summary>
    ''' Pairs a display text with a Long value for list controls. The combo helpers below rely on
    ''' every item being of this type.
    ''' </summary>
    Public Class SELROZAListItem

        Private m_strText As String = ""
        Private m_nValue As Long = 0

        Public Sub New()
        End Sub

        Public Sub New(ByVal strText As String, ByVal nValue As Long)
            m_strText = strText
            m_nValue = nValue
        End Sub

        Public Property Text() As String
            Get
                Return m_strText
            End Get
            Set(ByVal Value As String)
                m_strText = Value
            End Set
        End Property

        Public Property Value() As Long
            Get
                Return m_nValue
            End Get
            Set(ByVal Value As Long)
                m_nValue = Value
            End Set
        End Property

        ''' <summary>
        ''' ComboBox shows an item through ToString, so the visible entry is the text, not the
        ''' value.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return m_strText
        End Function

    End Class

    Public Sub AddComboValue(ByRef Combo As ComboBox, ByVal strText As String, ByVal nValue As Long)

        Combo.Items.Add(New SELROZAListItem(strText, nValue))

    End Sub

    Public Function SelectComboValue(ByRef Combo As ComboBox, ByVal nValue As Long) As Boolean

        Dim i As Integer = Combo.Items.Count
        Dim j As Integer = 0
        Dim item As SELROZAListItem

        ' Every item in the combo must be a SELROZAListItem, or this loop throws. The first item
        ' with a matching value is selected.
        For Each item In Combo.Items
            If CBool(item.Value = nValue) Then
                Combo.SelectedItem = item
                Return True
            End If
        Next

        ' When no item matches, the selection is cleared so a stale choice is not left showing.
        Combo.SelectedIndex = -1
        Return False

    End Function

    ''' <summary>
    ''' Returns -1 when nothing is selected, so -1 cannot be told apart from a stored value of -1.
    ''' The cast throws if the selected item is not a SELROZAListItem.
    ''' </summary>
    Public Function GetSelComboValue(ByRef Combo As ComboBox) As Long

        If Combo.SelectedItem Is Nothing Then
            Return -1
        Else
            Return CType(Combo.SelectedItem, SELROZAListItem).Value
        End If

    End Function

    ''' <summary>
    ''' Reads the first four characters through a text reader. The ASCII signature "Rar!" survives
    ''' the decoding, so it can be compared as a string. A missing file or any read error gives
    ''' False.
    ''' </summary>
    Public Function HasRARHeader(ByVal strFilename As String) As Boolean

        Dim rdFile As IO.StreamReader = Nothing

        Try
            If Not IO.File.Exists(strFilename) Then Return False
            rdFile = New IO.StreamReader(strFilename)
            Dim chbuffer(4) As Char
            rdFile.Read(chbuffer, 0, 4)
            Dim strHead As String = New String(chbuffer)
            If strHead.StartsWith("Rar!") Then Return True
        Catch ex As Exception
            Return False
        Finally
            Try
                If rdFile IsNot Nothing Then rdFile.Close()
            Catch exInner As Exception
            End Try
            rdFile = Nothing
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Trims strTrim from the end of str, ignoring case, but only when at least four characters
    ''' would remain. For example, "abcdcd1" becomes "abcd", while "abccd1" is left alone because
    ''' only three would remain. str is changed in place through ByRef.
    ''' </summary>
    Private Function TryEndTrim(ByRef str As String, ByVal strTrim As String) As Boolean

        If str.Length - strTrim.Length < 4 Then Return False

        If str.ToLower.EndsWith(strTrim.ToLower) Then
            str = str.Substring(0, str.Length - strTrim.Length)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Only the first matching suffix in this order is removed, so "Moviecd1" loses "cd1" rather
    ''' than just "1". After that, one trailing '.', '-', '_' or space is dropped whether or not a
    ''' suffix matched, so "Movie.CD1" gives "Movie" and "Movie-a" gives "Movie".
    ''' </summary>
    Function MakeAggresivePath(ByVal strPath As String) As String

        If TryEndTrim(strPath, "cd1") Then GoTo Success
        If TryEndTrim(strPath, "cd2") Then GoTo Success
        If TryEndTrim(strPath, "cd3") Then GoTo Success
        If TryEndTrim(strPath, "disc1") Then GoTo Success
        If TryEndTrim(strPath, "disc2") Then GoTo Success
        If TryEndTrim(strPath, "disc3") Then GoTo Success
        If TryEndTrim(strPath, "disk1") Then GoTo Success
        If TryEndTrim(strPath, "disk2") Then GoTo Success
        If TryEndTrim(strPath, "disk3") Then GoTo Success
        If TryEndTrim(strPath, "1") Then GoTo Success
        If TryEndTrim(strPath, "2") Then GoTo Success
        If TryEndTrim(strPath, "3") Then GoTo Success
        If TryEndTrim(strPath, "a") Then GoTo Success
        If TryEndTrim(strPath, "b") Then GoTo Success
        If TryEndTrim(strPath, "c") Then GoTo Success

        ' Nothing found

        Dim bFound As Boolean

GoTo [Continue]
Success:
        bFound = True

[Continue]:
        ' Still here?

        If strPath.EndsWith(".") Or strPath.EndsWith("-") Or strPath.EndsWith("_") Or strPath.EndsWith(" ") Then
            strPath = strPath.Substring(0, strPath.Length - 1)
        End If

        Return strPath

    End Function

    Public Function NullDate() As DateTime

        ' OLE Automation date zero marks "no date"; IsNullDate compares against the same value.
        Return DateTime.FromOADate(0)

    End Function

    Public Function IsNullDate(ByRef d As DateTime) As Boolean

        Return CBool(d = DateTime.FromOADate(0))

    End Function

    Public Function IsNullValue(ByRef o As Object) As Boolean

        Return o Is Nothing Or o Is DBNull.Value

    End Function

    ''' <summary>
    ''' strWildcards is a pipe-separated list compared without regard to case. "*x*" matches
    ''' anywhere, "*x" matches the end and "x*" matches the start, so "*.nfo|sample*" matches
    ''' "Sample.avi". Entries without a star, or shorter than two characters, never match here, and
    ''' empty arguments give False.
    ''' </summary>
    Public Function CheckWildcards(ByVal str As String, ByVal strWildcards As String) As Boolean

        If strWildcards = "" Then Return False
        If str = "" Then Return False

        Dim arr() As String = Split(strWildcards, "|")
        str = str.ToLower

        Dim strThis As String
        For Each strThis In arr
            strThis = strThis.Trim.ToLower
            If strThis.Length >= 2 Then
                If strThis.Length >= 3 Then
                    If strThis.StartsWith("*") AndAlso strThis.EndsWith("*") Then
                        strThis = strThis.Substring(1, strThis.Length - 2)
                        If str.Contains(strThis) Then Return True
                        Continue For
                    End If
                End If
                If strThis.StartsWith("*") Then
                    strThis = strThis.Substring(1, strThis.Length - 1)
                    If str.EndsWith(strThis) Then Return True
                    Continue For
                End If
                If strThis.EndsWith("*") Then
                    strThis = strThis.Substring(0, strThis.Length - 1)
                    If str.StartsWith(strThis) Then Return True
                    Continue For
                End If
            End If
            Continue For
        Next

        arr = Nothing
        Return False

    End Function

    ''' <summary>
    ''' Unlike the string overload, an entry equal to str matches even without a star. Every entry
    ''' must be a string.
    ''' </summary>
    Public Function CheckWildcards(ByVal str As String, ByRef arrWildcards As ArrayList) As Boolean

        str = str.ToLower

        Dim strThis As String
        For Each strThis In arrWildcards
            strThis = strThis.Trim.ToLower
            If strThis = str Then Return True

            If strThis.Length >= 2 Then
                If strThis.Length >= 3 Then
                    If strThis.StartsWith("*") AndAlso strThis.EndsWith("*") Then
                        strThis = strThis.Substring(1, strThis.Length - 2)
                        If str.Contains(strThis) Then Return True
                        Continue For
                    End If
                End If
                If strThis.StartsWith("*") Then
                    strThis = strThis.Substring(1, strThis.Length - 1)
                    If str.EndsWith(strThis) Then Return True
                    Continue For
                End If
                If strThis.EndsWith("*") Then
                    strThis = strThis.Substring(0, strThis.Length - 1)
                    If str.StartsWith(strThis) Then Return True
                    Continue For
                End If
            End If
            Continue For
        Next

        Return False

    End Function

    Public Function Boolean2Integer(ByVal b As Boolean) As Integer

        If b Then Return 1
        Return 0

    End Function

    ''' <summary>
    ''' Does nothing when the file does not exist. The shell expects a list of names ended by two
    ''' null characters: the marshalled string adds one, and the vbNullChar added here is the other.
    ''' </summary>
    Public Sub SendToRecycleBin(ByRef sPath As String)

        Dim shf As SHFILEOPSTRUCT

        If Not IO.File.Exists(sPath) Then Exit Sub

        With shf
            .wFunc = FO_DELETE
            .pFrom = sPath & vbNullChar
            .pTo = vbNullChar
            .fFlags = FOF_ALLOWUNDO Or FOF_NOCONFIRMATION
            .lpszProgressTitle = "Sending " & sPath & " to the Recycle Bin"
        End With

        SHFileOperation(shf)

    End Sub

    ''' <summary>
    ''' Always throws. The message joins the source tag, the text, and the caught exception's Source
    ''' and Message, plus the SQL when given, separated by carriage returns. Only that text is
    ''' carried, not the caught exception itself.
    ''' </summary>
    Public Sub SELROZAThrowException(ByVal strSource As String, ByVal strMessage As String, Optional ByVal strSQL As String = "", Optional ByRef ex As Exception = Nothing)

        Dim NewExp As Exception
        Dim strText As String

        strText = strSource & "  " & strMessage

        If Not ex Is Nothing Then
            If ex.Source <> "" Then
                strText = strText & vbCr & "Source: " & vbCr & "  " & ex.Source & vbCr
            End If
            strText = strText & "Message: " & vbCr & "  " & ex.Message
        End If

        If strSQL <> "" Then
            strText = strText & vbCr & "SQL: " & vbCr & "  " & strSQL & vbCr
        End If

        NewExp = New Exception(strText)

        Throw NewExp

    End Sub

    ''' <summary>
    ''' Produces the format SetColumnWidths reads, for example "120|80|200".
    ''' </summary>
    Public Function GetColumnWidths(ByRef lw As ListView) As String

        Dim Col As ColumnHeader
        Dim strReturn As String = ""

        For Each Col In lw.Columns
            If strReturn <> "" Then strReturn &= "|"
            strReturn &= Col.Width.ToString
        Next

        Return strReturn

    End Function

    ''' <summary>
    ''' Nothing changes unless the number of pipe-separated entries equals the column count. Each
    ''' width is clamped to 25 to 1000, so "10|1500|abc" sets 25 and 1000 and leaves the third
    ''' column as it is.
    ''' </summary>
    Public Sub SetColumnWidths(ByRef lw As ListView, ByVal strWidths As String)

        If strWidths.Length = 0 Then Exit Sub
        Dim arr() As String = Split(strWidths, "|")
        If arr.Length <> lw.Columns.Count Then Exit Sub

        Dim Col As ColumnHeader
        Dim i As Integer = 0
        Dim strThis As String
        Dim nWidth As Integer
        For Each strThis In arr
            If i <= lw.Columns.Count - 1 Then
                Col = lw.Columns(i)
                If strThis <> "" Then
                    If IsNumeric(strThis) Then
                        nWidth = CType(strThis, Integer)
                        If nWidth < 25 Then nWidth = 25
                        If nWidth > 1000 Then nWidth = 1000
                        Col.Width = nWidth
                    End If
                End If
            End If
            i += 1
        Next

        arr = Nothing

    End Sub

    ''' <summary>
    ''' Empty segments are skipped, so "a||b" adds two items.
    ''' </summary>
    Public Sub SetWildcards(ByRef lst As ListBox, ByVal strWildcards As String)

        lst.Items.Clear()
        If strWildcards.Length = 0 Then Exit Sub

        Dim arr() As String = Split(strWildcards, "|")

        Dim strValue As String = ""
        For Each strValue In arr
            If strValue.Length > 0 Then lst.Items.Add(strValue)
        Next

        arr = Nothing

    End Sub

    ''' <summary>
    ''' strFolder is concatenated directly, so it must already end with a separator, as from
    ''' AddBackslash. A failure in String2File arrives as the exception from SELROZAThrowException,
    ''' and its message lands in strTestWriteError. The test file is deleted afterwards in every
    ''' case, and delete errors are ignored.
    ''' </summary>
    Public Function TestWrite(ByVal strFolder As String, ByRef strTestWriteError As String) As Boolean

        strTestWriteError = ""

        Dim strTestFile As String = strFolder & "$parbuddytestfile" & DateAndTime.Now.ToString("yyyyMMddHHmmsstttt") & ".txt"
        Dim bRet As Boolean = False

        Try
            bRet = String2File(strTestFile, "This file can be deleted...", False)
        Catch ex As Exception
            strTestWriteError = "Error performing test-write." & vbCr & "File: " & strTestFile & vbCr & "Details: " & ex.Message
        End Try
        Try
            System.IO.File.Delete(strTestFile)
        Catch ex As Exception
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Every entry of arrFrom must be a string. arrTo is emptied first.
    ''' </summary>
    Public Sub CopyArrayListValues(ByRef arrFrom As ArrayList, ByRef arrTo As ArrayList)

        arrTo.Clear()

        Dim str As String
        For Each str In arrFrom
            arrTo.Add(str)
        Next

    End Sub

    ''' <summary>
    ''' Empty segments are dropped, so "a||b" yields two entries and "" yields an empty list. This
    ''' is the reverse of ArrayList2String.
    ''' </summary>
    Public Sub String2ArrayList(ByVal strValues As String, ByRef arr As ArrayList)

        arr.Clear()
        If strValues.Length = 0 Then Exit Sub

        Dim arrEntries() As String = Split(strValues, "|")

        Dim strEntry As String = ""
        For Each strEntry In arrEntries
            If strEntry.Length > 0 Then arr.Add(strEntry)
        Next

        arrEntries = Nothing

    End Sub

    ''' <summary>
    ''' Every entry must be a string; the separator is placed only between entries.
    ''' </summary>
    Public Function ArrayList2String(ByRef arr As ArrayList, Optional ByVal strSep As String = "|") As String

        Dim str As String
        Dim strRet As String = ""

        For Each str In arr
            If strRet.Length > 0 Then strRet &= strSep
            strRet &= str
        Next

        Return strRet

    End Function

    Function Priority2String(ByVal nPriority As Long) As String

        ' Levels 1 to 5 have names; any other value gives "?".
        Select Case nPriority
            Case 1 : Return "Very low"
            Case 2 : Return "Low"
            Case 3 : Return "Normal"
            Case 4 : Return "High"
            Case 5 : Return "Very high"
            Case Else
        End Select

        Return "?"

    End Function

    Function FileLength(ByVal strFilename As String) As Long

        Try
            ' Any error, such as a missing file, gives -1, which cannot be a real length.
            Return FileLen(strFilename)
        Catch ex As Exception
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Empties oTo, then adds each element of oFrom in order.
    ''' </summary>
    Public Sub CopyArrayList(ByRef oFrom As ArrayList, ByRef oTo As ArrayList)

        oTo.Clear()

        Dim objThis As Object
        For Each objThis In oFrom
            oTo.Add(objThis)
        Next

    End Sub

    ''' <summary>
    ''' When duplicates are not allowed, Contains uses each object's equality, so repeats inside
    ''' oFrom are dropped too.
    ''' </summary>
    Public Sub CopyArrayListEx(ByRef oFrom As ArrayList, ByRef oTo As ArrayList, ByVal bClearTo As Boolean, ByVal bDublicatesAllowed As Boolean)

        If bClearTo Then oTo.Clear()

        Dim objThis As Object
        For Each objThis In oFrom
            If bDublicatesAllowed Then
                oTo.Add(objThis)
            Else
                If Not oTo.Contains(objThis) Then oTo.Add(objThis)
            End If
        Next

    End Sub

    Public Function OnlyFilename(ByVal strFullFilename As String) As String

        Try
            Dim i As Integer
            For i = strFullFilename.Length - 1 To 0 Step -1
                ' A drive colon also ends the name, so "C:file.txt" gives "file.txt". Input
                ' without a separator or colon is returned whole.
                If IsPathSeparator(strFullFilename(i)) Or (strFullFilename.Substring(i, 1) = ":") Then
                    Return strFullFilename.Substring(i + 1)
                End If
            Next
            Return strFullFilename
        Catch ex As Exception
            Return strFullFilename
        End Try

    End Function

    Public Function Actions2String(ByVal Actions As clsQueueItem.QueueItemAction) As String

        ' Only these four actions have text; any other value gives "".
        Select Case Actions
            Case clsQueueItem.QueueItemAction.CheckOnly : Return "Check"
            Case clsQueueItem.QueueItemAction.CheckRepair : Return "Check and repair"
            Case clsQueueItem.QueueItemAction.CheckRepairMove : Return "Check, repair and move"
            Case clsQueueItem.QueueItemAction.CheckRepairUnpack : Return "Check, repair and unpack"
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Errors are swallowed, so deleting a file that is missing or locked passes silently.
    ''' </summary>
    Public Sub DeleteFile(ByVal strFilename As String)

        Try
            System.IO.File.Delete(strFilename)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' For "C:\dl\a.txt" the name "a" is extracted and then "C:\dl\a (2).txt", "C:\dl\a (3).txt"
    ''' and so on up to 999 are tried. The first name that does not exist is returned, or "" if all
    ''' of them exist.
    ''' </summary>
    Public Function MakeSuffixFilename(ByVal strFilename As String) As String

        Dim strExtention As String = GetExtentionOnly(strFilename)
        Dim strFileOnly As String = GetFilenameOnly(strFilename)
        Dim strPath As String = GetPathOnly(strFilename)

        If strExtention.Length > 0 Then strFileOnly = strFileOnly.Substring(0, strFileOnly.Length - strExtention.Length - 1)
        If strFileOnly.Length = 0 Then Return ""

        Dim strNewFile As String

        Dim i As Integer
        For i = 2 To 999
            strNewFile = strPath & strFileOnly & " (" & i.ToString & ")"
            If strExtention.Length > 0 Then strNewFile = strNewFile & "." & strExtention
            If Not IO.File.Exists(strNewFile) Then Return strNewFile
        Next

        Return ""

    End Function

    Public Function IsWindows64bit() As Boolean

        ' IntPtr is 8 bytes only in a 64-bit process, so this reports the bitness of the running
        ' process.
        If IntPtr.Size = 8 Then Return True
        Return False

    End Function

End Module
