Public Class RegistrySettings
    Public DataKey As String

    Public Sub Load()

        ' Open the registry key, read-only, before retrieving settings.
        Using regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\TelteLix\Settings")

            ' A missing key or value reads as an empty string.
            DataKey = If(regkey Is Nothing, "", regkey.GetValue("DataKey", ""))
        End Using

    End Sub

    Public Sub Save()

        Using regkey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\TelteLix\Settings")
            regkey.SetValue("DataKey", DataKey)
        End Using

    End Sub

End Class
