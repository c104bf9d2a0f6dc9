''' <summary>
''' User-facing texts of the windows and dialogs. The same holder is reached as Language,
''' My.Language and My.Resources.Language (the latter two derive from this class, see
''' My/Resources.Designer.vb), so every text stands here once.
''' </summary>
Public Class Language

    ' the empty text and the common button texts have one holder each (My.Resources)
    Public Shared ReadOnly Property EmptyString As String
        Get
            ' The getter runs on every read and returns whatever My.Resources holds at that
            ' moment; being a property and not a Const, it is not a constant expression, so it
            ' can't initialise a Const or serve as a Select Case label the way the constants below
            ' can.
            Return My.Resources.EmptyString
        End Get
    End Property
    ''' <summary>
    ''' These captions are Const, so each use is fixed when the calling code is compiled, and they
    ''' can be used where a constant expression is required.
    ''' </summary>
    Public Const TextCancel As String = "Cancel"
    Public Const TextDownload As String = "Download"
    Public Const TextInstall As String = "Install"
    Public Const TextSkip As String = "Skip"
    Public Const UseCustomLocation As String = "Use custom location..."

    ' font names of the designer files; the windows' font is the program's base font
    Public Shared ReadOnly Property FontName As String
        Get
            ' FontName is the single source for the designer font names: fontMainForm and font
            ' below both return it, so changing BaseFontName in the resources changes all three at
            ' once.
            Return My.Resources.BaseFontName
        End Get
    End Property
    Public Shared ReadOnly Property fontMainForm As String
        Get
            Return FontName
        End Get
    End Property
    Public Shared ReadOnly Property font As String
        Get
            Return FontName
        End Get
    End Property
    ''' <summary>
    ''' Unlike FontName, this name is fixed here and does not follow the base font.
    ''' </summary>
    Public Const MS_8_Schrift_Arial As String = "Arial"

    ' control and form names of the designer files
    Public Const btnCancel As String = "btnCancel"
    ''' <summary>
    ''' For each btn, cbx, list box, picture box and text box entry, the value is the member's own
    ''' name. cbxNotAgain_2, InstallPageant, InstallPageant_2 and Name hold values that differ from
    ''' their names.
    ''' </summary>
    Public Const btnCustomLocation As String = "btnCustomLocation"
    Public Const btnDownload As String = "btnDownload"
    Public Const btnInstall As String = "btnInstall"
    Public Const btnOpen As String = "btnOpen"
    Public Const btnSkip As String = "btnSkip"
    Public Const cbxNotAgain As String = "cbxNotAgain"
    Public Const cbxNotAgain_2 As String = "Do not ask again"
    Public Const listBoxHistory As String = "listBoxHistory"
    Public Const PictureBox1 As String = "PictureBox1"
    Public Const TextBox1 As String = "TextBox1"
    Public Const InstallPageant As String = "InstallPageantForm"
    Public Const InstallPageant_2 As String = "Install Pageant"
    ''' <summary>
    ''' Inside this class and any derived holder that declares no member of its own called Name, an
    ''' unqualified Name refers to this constant, "History".
    ''' </summary>
    Public Const Name As String = "History"

    ' saving connections (Config/Connections/Save.vb)
    Public Const strSaveConChanged As String = "The connections have changed. Save the changes?"
    ''' <summary>
    ''' The save texts are plain captions with no placeholders, so they can be shown as they are.
    ''' </summary>
    Public Const strCheckBoxNeverShowAgain As String = "Never show this again"
    Public Const strConnectionsSaveFailed As String = "Saving the connections failed."
    Public Const strConnectionsSaveTreeFailed As String = "Saving the connections tree failed."
    Public Const strConnectionsSaveConnectionFieldsFailed As String = "Saving the connection fields failed."

    ' main window (_MainForm.TabsAndHelpers.vb); the window names are the titles of the connection windows
    Public Const strTheError As String = "An error occurred: "
    ''' <summary>
    ''' Like strTheError, this text ends in ": " so the detail can be appended directly. SearchForm
    ''' builds its error message as My.Language.strTheError &amp; ex.Message.
    ''' </summary>
    Public Const strFileError As String = "File not found: "
    Public Const strRunScriptNotFound As String = "The program could not be started."
    ''' <summary>
    ''' AppStrings.ShortcutF1 to ShortcutF4 return these four names. Changing one changes both the
    ''' connection window's title and the name the main window looks for with AltGr+F1 to F4.
    ''' </summary>
    Public Const strconnectionWindowNameTerminal As String = "Terminal"
    Public Const strconnectionWindowNameSFTP As String = "SFTP"
    Public Const strconnectionWindowNameEditor As String = "Editor"
    Public Const strconnectionWindowNameRDP As String = "RDP"

    ' history window (HistoryForm.vb); {0} is the number of hours, minutes or seconds
    Public Const NodeAgo As String = ""
    Public Const NodeAgoCurrent As String = "current"
    ''' <summary>
    ''' String.Format fills {0}: String.Format(NodeAgoHrs, 3) gives "3 h ago", and NodeAgoM with 12
    ''' gives "12 min ago".
    ''' </summary>
    Public Const NodeAgoHrs As String = "{0} h ago"
    Public Const NodeAgoM As String = "{0} min ago"
    Public Const NodeAgoS As String = "{0} s ago"
    ''' <summary>
    ''' This text has no placeholder, so String.Format returns it unchanged whatever argument it is
    ''' given.
    ''' </summary>
    Public Const NodeAgoOver100 As String = "> 99 h ago"
    ''' <summary>
    ''' The leading space lets this text be appended straight after another label: "current" &amp;
    ''' NodeAgoOffline gives "current (offline)".
    ''' </summary>
    Public Const NodeAgoOffline As String = " (offline)"
    ''' <summary>
    ''' The three Via texts also start with a space, for the same direct appending.
    ''' </summary>
    Public Const ViaPuTTY As String = " (PuTTY)"
    Public Const ViaISC As String = " (SFTP)"
    Public Const ViaRDP As String = " (RDP)"
    ''' <summary>
    ''' Ends in ": " so the error text can follow directly.
    ''' </summary>
    Public Const customConEditFailed As String = "Editing the connection failed: "

    ' Pageant install dialog (InstallPageantForm.vb)
    Public Const AgentTextPageant As String = "Pageant, the SSH key agent, was not found. Download it, or choose where it is installed."
    ''' <summary>
    ''' A file dialog filter alternates description and pattern separated by "|", so this string
    ''' holds two entries. "pageant*" matches any file name that starts with pageant.
    ''' </summary>
    Public Const PageantCustomFilter As String = "Pageant|pageant*|All files|*.*"
    Public Const PageantCustomFailed As String = "Pageant could not be set up."

    ' group connector (GroupConnectorForm.vb)
    Public Class Confirmation
        ''' <summary>
        ''' Being nested, these are read as Language.Confirmation.General and
        ''' Language.Confirmation.ConGroupDeleteConfirmation.
        ''' </summary>
        Public Const General As String = "Confirmation"
        Public Const ConGroupDeleteConfirmation As String = "Delete the selected group?"
    End Class

    ' colour schemes (PreferencesColorSchemesForm.vb)
    Public Const PuTTYRegFileFilter As String = "Registry files (*.reg)|*.reg|All files|*.*"
    Public Const PreferencesColorSchemeBackground As String = "Default background"
    ''' <summary>
    ''' The sixteen names from Black to Bright white list the eight base colours first, then their
    ''' bright forms in the same order.
    ''' </summary>
    Public Const BlackTerminalColor As String = "Black"
    Public Const RedTerminalColor As String = "Red"
    Public Const GreenTerminalColor As String = "Green"
    Public Const YellowTerminalColor As String = "Yellow"
    Public Const BlueTerminalColor As String = "Blue"
    Public Const MagentaTerminalColor As String = "Magenta"
    Public Const CyanTerminalColor As String = "Cyan"
    Public Const WhiteTerminalColor As String = "White"
    Public Const BrightBlackTerminalColor As String = "Bright black"
    Public Const BrightRedTerminalColor As String = "Bright red"
    Public Const BrightGreenTerminalColor As String = "Bright green"
    Public Const BrightYellowTerminalColor As String = "Bright yellow"
    Public Const BrightBlueTerminalColor As String = "Bright blue"
    Public Const BrightMagentaTerminalColor As String = "Bright magenta"
    Public Const BrightCyanTerminalColor As String = "Bright cyan"
    Public Const BrightWhiteTerminalColor As String = "Bright white"
    Public Const PreferencesBoldText As String = "Bold text"
    Public Const PreferencesBoldTextInBackground As String = "Bold background"
    Public Const PreferencesUnderlinedTextInBackground As String = "Underlined background"
    Public Const PreferencesCursorTextColor As String = "Cursor text"
    Public Const PreferencesCursorColor As String = "Cursor colour"
    Public Const PreferencesTabColorDisconnected As String = "Disconnected"
    Public Const PreferencesTabColorConnected As String = "Connected"
    Public Const PreferencesTabColorLogLevel0ReadOnly As String = "Read only"
    ''' <summary>
    ''' The two vbCrLf pairs at the end leave a blank line between this caption and any text
    ''' appended after it.
    ''' </summary>
    Public Const ColorSchemesCopyToClipboardMessageBox_1 As String = "Copied to the clipboard:" & vbCrLf & vbCrLf
    Public Const ColorSchemesCopyToClipboardMessageBox_2 As String = ""
    ''' <summary>Removes everything but digits from a colour value.</summary>
    Public Const OnlyNumbers As String = "[^0-9]"
    ''' <summary>
    ''' OnlyNumbers is a regular-expression class that matches every character other than 0 to 9.
    ''' For example, Regex.Replace("12a3", OnlyNumbers, "") gives "123".
    ''' </summary>
    Public Const StringZero As String = "0"
    Public Const StringTwoFiftyFive As String = "255"

    ' PuTTY session value names of the 22 colours, in the order of the scheme grid (Colour0..Colour21)
    Public Const PuTTYRegValueBSTerm As String = "Colour0"
    Public Const PuTTYRegValueBSTerm_1 As String = "Colour1"
    Public Const PuTTYRegValueBSXTerm As String = "Colour2"
    Public Const PuTTYRegValueBSGnomeTerminal As String = "Colour3"
    Public Const PuTTYRegValueBSKonsole As String = "Colour4"
    Public Const PuTTYRegValueBSLinux As String = "Colour5"
    Public Const PuTTYRegValueBSRxvt As String = "Colour6"
    Public Const PuTTYRegValueBSVT100 As String = "Colour7"
    Public Const PuTTYRegValueBSiTerm As String = "Colour8"
    Public Const PuTTYRegValueBSfTerm As String = "Colour9"
    Public Const PuTTYRegValueBSPuTTY As String = "Colour10"
    Public Const PuTTYRegValueBSWinSCP As String = "Colour11"
    Public Const PuTTYRegValueBSSola As String = "Colour12"
    Public Const PuTTYRegValueSolarized As String = "Colour13"
    Public Const PuTTYRegValueMurena As String = "Colour14"
    Public Const PuTTYRegValueBrogrammer As String = "Colour15"
    Public Const PuTTYRegValueSceheme16 As String = "Colour16"
    Public Const PuTTYRegValueAtomOneLight As String = "Colour17"
    Public Const PuTTYRegValueAtomOneDark As String = "Colour18"
    Public Const PuTTYRegValueWindowsPowerShell As String = "Colour19"
    Public Const PuTTYRegValueVintageBlueCMD As String = "Colour20"
    Public Const PuTTYRegValueJSCaffeine As String = "Colour21"

    ' the connections tree's context menu (UI.Window.Tree) and the File menu's connection jobs (Core/Runtime.Files.vb)
    Public Const strTreeNewFolder As String = "New folder"
    Public Const strTreeNewConnection As String = "New connection"
    Public Const strTreeRename As String = "Rename"
    Public Const strTreeDuplicate As String = "Duplicate"
    Public Const strTreeDelete As String = "Delete"
    Public Const strTreeMoveUp As String = "Move up"
    Public Const strTreeMoveDown As String = "Move down"
    Public Const strTreeExpandAll As String = "Expand all"
    Public Const strTreeCollapseAll As String = "Collapse all"
    ''' <summary>
    ''' Both entries use the same "*.xml" pattern, so only the dialog's 1-based FilterIndex tells
    ''' encrypted from plain: 1 means encrypted shared connections and 2 means plain connections.
    ''' </summary>
    Public Const strExportSharedFilter As String = "Encrypted shared connections (*.xml)|*.xml|Plain connections (*.xml)|*.xml"
    ''' <summary>
    ''' A single entry, so only .bak files are offered in the dialog.
    ''' </summary>
    Public Const strBackupFilter As String = "Backup (*.bak)|*.bak"
    Public Const strBackupRestoreAtNextStart As String = "The backup is restored at the next start of the program."
    Public Const strMasterPasswordCurrent As String = "Enter the current master password"
    Public Const strMasterPasswordNew As String = "Enter the new master password (empty removes it)"
    Public Const strMasterPasswordRepeat As String = "Repeat the new master password"
    Public Const strMasterPasswordWrong As String = "The master password is wrong."
    Public Const strMasterPasswordMismatch As String = "The two passwords differ; the master password is unchanged."
    ''' <summary>
    ''' Ends in ": " so the load error's message can be appended directly.
    ''' </summary>
    Public Const strSharedConnectionsLoadFailed As String = "The shared connections could not be loaded: "
End Class
