Imports Microsoft.Win32

''' <summary>
''' Registers a file type under HKEY_CLASSES_ROOT so that opening such a file starts FullPath with
''' the file as its first argument. CreateType throws on failure.
''' </summary>
Public Class FileTypeRegistrar

    Public FullPath As String = ""
    Public FileExtension As String = ""
    Public ContentType As String = ""
    Public IconPath As String = ""
    Public ProperName As String = ""
    Public IconIndex As Integer = 0

    ''' <summary>The type's key name, e.g. "PARBuddy.par2".</summary>
    Private ReadOnly Property TypeName() As String
        Get
            Return IO.Path.GetFileNameWithoutExtension(FullPath) & FileExtension
        End Get
    End Property

    Public Sub CreateType()
        Using keyExt As RegistryKey = Registry.ClassesRoot.CreateSubKey(FileExtension)
            keyExt.SetValue("", TypeName)
            keyExt.SetValue("Content Type", ContentType)
        End Using
        Using keyType As RegistryKey = Registry.ClassesRoot.CreateSubKey(TypeName)
            keyType.SetValue("", ProperName)
            Using keyIcon As RegistryKey = keyType.CreateSubKey("DefaultIcon")
                keyIcon.SetValue("", IconPath & "," & IconIndex.ToString())
            End Using
            Using keyCommand As RegistryKey = keyType.CreateSubKey("shell\open\command")
                keyCommand.SetValue("", """" & FullPath & """ ""%1""")
            End Using
        End Using
    End Sub
End Class
