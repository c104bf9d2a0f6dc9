''' <summary>
''' Names the start-up code needs (My/MyApplication.vb).
''' </summary>
Public NotInheritable Class AppInfo
    ''' <summary>The named mutex that tells the first running copy from later ones.</summary>
    Public Shared Function MutexName() As String
        Return "WinSSHTermMutex"
    End Function
    ''' <summary>The probe file created (and deleted on close) to test that the program folder is writable.</summary>
    Public Shared Function WriteTestFileName() As String
        Return "writetest.tmp"
    End Function
    Public Shared Function ConfigPathNotWritableMessage() As String
        Return "The program folder is not writable: "
    End Function
    Public Shared Function ConfigPathErrorMessage() As String
        Return "The program folder can't be used: "
    End Function
    Public Shared Function DirectorySeparator() As String
        Return IO.Path.DirectorySeparatorChar.ToString()
    End Function
    ''' <summary>The settings file that Tools.PortableSettingsProvider writes.</summary>
    Public Shared Function SettingsFileName() As String
        Return New Tools.PortableSettingsProvider().GetAppSettingsFilename()
    End Function
    ''' <summary>The SettingsProperty member that holds its provider (set by reflection).</summary>
    Public Shared Function ProviderPropertyName() As String
        Return NameOf(Configuration.SettingsProperty.Provider)
    End Function
End Class
