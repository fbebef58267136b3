''' <summary>
''' Keeps string settings under a per-user registry key and registers the .vgPlus extension for the
''' current user. Writing reports any failure as False; reading returns an empty string on any
''' failure.
''' </summary>
Module modRegistry

    Public Function WriteToRegistry(ByVal Key As String, ByVal Value As String) As Boolean
        Try
            ' Opened writable so that CreateSubKey can add the application key beneath it; if
            ' Software is missing, the call throws and the Catch returns False.
            Using crkSoftware As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software", True)
                Using crkKey As Microsoft.Win32.RegistryKey = crkSoftware.CreateSubKey("VisualGlyphPlus")
                    crkKey.SetValue(Key, Value)
                End Using
            End Using
            WriteToRegistry = True
        Catch ex As Exception
            WriteToRegistry = False
        End Try
    End Function

    Public Function ReadFromRegistry(ByVal Key As String) As String
        Try
            Using crkKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VisualGlyphPlus", False)
                ' A missing key or value gives Nothing, and ToString on it throws, so the Catch
                ' returns "".
                ReadFromRegistry = crkKey.GetValue(Key).ToString
            End Using
        Catch ex As Exception
            ReadFromRegistry = ""
        End Try
    End Function

    Public Sub AssociateExtension(ByVal Path As String)
        Try
            Dim crkExtension As Microsoft.Win32.RegistryKey
            crkExtension = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Classes\.vgPlus", True)
            ' If the extension key already exists, none of the three keys is written, even when
            ' the icon path is different.
            If crkExtension Is Nothing Then
                'Create Extension-Key
                crkExtension = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Classes\.vgPlus")
                crkExtension.SetValue("", "VisualGlyphPlus", Microsoft.Win32.RegistryValueKind.String)
                crkExtension.Close()
                'Create Value-Key
                crkExtension = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Classes\VisualGlyphPlus")
                crkExtension.SetValue("", ".vgPlus File Association")
                crkExtension.Close()
                'Create Icon-Key
                crkExtension = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Classes\VisualGlyphPlus\DefaultIcon")
                ' ",0" picks the first icon resource in the executable.
                crkExtension.SetValue("", Application.ExecutablePath & ",0")
            End If
            ' Closes whichever key is still open: the icon key or the existing extension key.
            If crkExtension IsNot Nothing Then crkExtension.Close()

        Catch ex As Exception
        End Try
    End Sub

End Module
