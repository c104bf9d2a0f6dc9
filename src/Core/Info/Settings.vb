Imports WinSSHTerm.Core.Info
Namespace Core.Info
''' <summary>
''' SettingsPath joins HomePath and the resource by plain concatenation; Load and Save add the
''' separator before LayoutFileName.
''' </summary>
Public Class Settings
    ''' Path of the Folder where Config is stored.
    Public Shared ReadOnly SettingsPath As String = General.HomePath & My.Resources.HomePath
    ''' Filename used to store the windows layout
    Public Shared ReadOnly LayoutFileName As String = My.Resources.LayoutFileName
    ''' Filename used to store the private key
    Public Shared ReadOnly KeyFileName As String = My.Resources.KeyFileName
    ''' Extension of the settings file (product name and this), written by Tools.PortableSettingsProvider
    Public Const SettingsFileExtension As String = ".settings"
End Class
End Namespace
