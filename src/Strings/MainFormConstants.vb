Partial Public Class _MainForm

    ' Value names and values the main window writes into the PuTTY session (_MainForm.SessionSettingsAndSearch.vb). Where
    ' the preferences window writes the same value, both read it from My.Resources.

    ''' <summary>The session's revision: the upgrade steps run from C_REVISION_1 to CURRENT_REVISION.</summary>
    Private Const C_REVISION As String = "Revision"
    ''' <summary>
    ''' The revision values are the digits 1 to 7 as text, one constant each, because the session
    ''' stores the revision under the value name C_REVISION as a string.
    ''' </summary>
    Private Const C_REVISION_1 As String = "1"
    Private Const C_REVISION_2 As String = "2"
    Private Const C_REVISION_3 As String = "3"
    Private Const C_REVISION_4 As String = "4"
    Private Const C_REVISION_5 As String = "5"
    Private Const C_REVISION_6 As String = "6"
    Private Const C_REVISION_7 As String = "7"
    ''' <summary>
    ''' CURRENT_REVISION is one above C_REVISION_7; adding a revision means giving "8" its own
    ''' C_REVISION_8 and raising this to "9", so every value from C_REVISION_1 up keeps a name.
    ''' </summary>
    Private Const CURRENT_REVISION As String = "8"
    ''' <summary>Set to 1 to have the session reset to its defaults on the next start.</summary>
    Private Const C_RESET_REQUIRED As String = "ResetRequired"

    ''' <summary>
    ''' Being Const, these value names are copied into each use at compile time; renaming one
    ''' changes the name written to the session, and values saved under the old name are then no
    ''' longer found by it.
    ''' </summary>
    Private Const C_PROTOCOL As String = "Protocol"
    Private Const C_ADDRESSFAMILY As String = "AddressFamily"
    Private Const C_AUTHMETHOD As String = "AuthMethod"
    Private Const C_PORTNUM As String = "PortNumber"
    Private Const C_SCROLLBAR_COLUMNS As String = "TermWidth"
    Private Const C_SCROLLBAR_ROWS As String = "TermHeight"
    Private Const C_SCROLLBAR_HISTORY As String = "ScrollbackLines"
    Private Const CONNECTION_KEEPALIVE As String = "KeepAlive"
    Private Const C_MLSSH_KEEPALIVECLUSTER As String = "KeepAliveCluster"
    Private Const C_MLSSH_CLEARKEYGROUP As String = "ClearKeyGroup"
    ''' <summary>
    ''' C_TERMINAL_PASTEMODE and C_TERMINAL_COPYPASTESCHEME are fixed here, while the related copy
    ''' and paste names below come from resources that the preferences window reads as well.
    ''' </summary>
    Private Const C_TERMINAL_PASTEMODE As String = "PasteMode"
    Private Const CONNECTION_SCROLLTODOWN As String = "ScrollToDown"
    Private Const CONNECTION_SCROLLONOUTPUT As String = "ScrollOnDisp"
    Private Const CONNECTION_SCROLLONKEYSTROKE As String = "ScrollOnKey"
    Private Const C_TERMINAL_COPYPASTESCHEME As String = "CopyPasteScheme"

    ''' <summary>
    ''' These are properties instead of Const because a My.Resources string is not a compile-time
    ''' constant; each read asks the resource manager with the current resource culture, so both
    ''' windows get one value from one resource entry.
    ''' </summary>
    Private Shared ReadOnly Property C_MLSSH_SHAREKEYGROUPDISPLAY As String
        Get
            Return My.Resources.SessionCfgTerminalNoRemoteWinTitle
        End Get
    End Property
    Private Shared ReadOnly Property TERMINAL_FONTSIZE As String
        Get
            Return My.Resources.SessionCfgTerminalFontSize
        End Get
    End Property
    Private Shared ReadOnly Property CLOSE_ON_EXIT As String
        Get
            Return My.Resources.SessionCfgTerminalCloseOnExit
        End Get
    End Property
    ''' <summary>
    ''' C_TERMINAL_COPYPASTE, the double-click mode name and its configuration name read separate
    ''' resource entries, so renaming one of these values in the session means editing that
    ''' resource, not this file.
    ''' </summary>
    Private Shared ReadOnly Property C_TERMINAL_COPYPASTE As String
        Get
            Return My.Resources.SessionCfgTerminalCopyPaste
        End Get
    End Property
    Private Shared ReadOnly Property COPYPASTE_DOUBLECLICK_CONFIGURABLE As String
        Get
            Return My.Resources.SessionCfgTerminalSelectClipboardMode
        End Get
    End Property
    ''' <summary>
    ''' The value name and its two possible values sit in resource entries that share one stem, with
    ''' the values suffixed 0 and 1; a third value would need another entry and another property.
    ''' </summary>
    Private Shared ReadOnly Property COPYPASTE_SPECIALSCHEME As String
        Get
            Return My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath
        End Get
    End Property
    Private Shared ReadOnly Property C_TERMINAL_COPY_PASTE_CLIPBOARD As String
        Get
            Return My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath0
        End Get
    End Property
    Private Shared ReadOnly Property C_TERMINAL_COPY_PASTE_CLASSIC As String
        Get
            Return My.Resources.SessionCfgTerminalSelectClipboardModeConfigPath1
        End Get
    End Property
    Private Shared ReadOnly Property TERMINAL_CURSORTYPE As String
        Get
            Return My.Resources.SessionCfgTerminalCursorType
        End Get
    End Property
    Private Shared ReadOnly Property TERMINAL_CURSORBEHAVIOUR As String
        Get
            Return My.Resources.SessionCfgTerminalCursorBehaviour
        End Get
    End Property
    Private Shared ReadOnly Property C_TERMINALMODE As String
        Get
            Return My.Resources.SessionCfgTerminalTerminalType
        End Get
    End Property
    ''' <summary>
    ''' TERMINAL_TYPE is the value name; the five terminal values after it come from CfgPathTerm0 to
    ''' CfgPathTerm4, in the order VT100, xterm, Linux, VT52, ANSI.
    ''' </summary>
    Private Shared ReadOnly Property TERMINAL_TYPE As String
        Get
            Return My.Resources.SessionCfgTerminalTerminalTypeConfigPath
        End Get
    End Property
    Private Shared ReadOnly Property VT100_TERMINAL As String
        Get
            Return My.Resources.CfgPathTerm0
        End Get
    End Property
    Private Shared ReadOnly Property XTERM_TERMINAL As String
        Get
            Return My.Resources.CfgPathTerm1
        End Get
    End Property
    Private Shared ReadOnly Property LINUX_TERMINAL As String
        Get
            Return My.Resources.CfgPathTerm2
        End Get
    End Property
    Private Shared ReadOnly Property VT52_TERMINAL As String
        Get
            Return My.Resources.CfgPathTerm3
        End Get
    End Property
    Private Shared ReadOnly Property ANSI_TERMINAL As String
        Get
            Return My.Resources.CfgPathTerm4
        End Get
    End Property
    Private Shared ReadOnly Property C_TERMINAL_FONT As String
        Get
            Return My.Resources.SessionCfgTerminalFont
        End Get
    End Property
    ''' <summary>
    ''' This is a font value, not a value name; it comes from its own resource entry, so the default
    ''' font is changed there rather than here.
    ''' </summary>
    Private Shared ReadOnly Property DEFAULT_TERMINAL_FONT As String
        Get
            Return My.Resources.TerminalFirstFontString
        End Get
    End Property
    ''' <summary>
    ''' This is the on/off value name and, next, the interval value name for TCP keepalives; both
    ''' are distinct from CONNECTION_KEEPALIVE above.
    ''' </summary>
    Private Shared ReadOnly Property CONNECTION_SENDTCPKEEPALIVE As String
        Get
            Return My.Resources.SessionCfgTerminalSendTCPKeepalives
        End Get
    End Property
    Private Shared ReadOnly Property CONNECTION_TCPKEEPALIVEINTERVAL As String
        Get
            Return My.Resources.SessionCfgTerminalSendTCPKeepaliveSeconds
        End Get
    End Property
    Private Shared ReadOnly Property SHOW_SCROLLBAR As String
        Get
            Return My.Resources.SessionCfgTerminalTerminalDisableScrollBar
        End Get
    End Property
    Private Shared ReadOnly Property SHOW_SCROLLBUTTONS As String
        Get
            Return My.Resources.SessionCfgTerminalTerminalScrollbackToBottomKeyBehaviour
        End Get
    End Property
    Private Shared ReadOnly Property C_XDISPLAYLOCATION As String
        Get
            Return My.Resources.SessionCfgTerminalXDisplayLocation
        End Get
    End Property

    ' colour schemes
    Private Const MSG_COLORSCHEMENAMES_ERROR As String = "The colour scheme names could not be read: "
    ''' <summary>
    ''' These five fixed display names are numbered 1 to 5 by suffix, while the data properties
    ''' below use suffixes 2 to 6.
    ''' </summary>
    Private Const COLORSCHEME_NAME_1 As String = "Default"
    Private Const COLORSCHEME_NAME_2 As String = "Dark"
    Private Const COLORSCHEME_NAME_3 As String = "Custom 1"
    Private Const COLORSCHEME_NAME_4 As String = "Custom 2"
    Private Const COLORSCHEME_NAME_5 As String = "Custom 3"
    ''' <summary>The stored colour schemes 2 to 6 and their tab colours are the settings of the same names.</summary>
    Private Shared ReadOnly Property COLORSCHEME_2_DATA As String
        Get
            ' Each read returns the current value of the user setting through My.Settings, so a
            ' scheme saved elsewhere shows on the next read; these properties have no setter, so
            ' writes go to My.Settings directly.
            Return My.Settings.TerminalColorScheme2
        End Get
    End Property
    Private Shared ReadOnly Property COLORSCHEME_3_DATA As String
        Get
            Return My.Settings.TerminalColorScheme3
        End Get
    End Property
    Private Shared ReadOnly Property COLORSCHEME_4_DATA As String
        Get
            Return My.Settings.TerminalColorScheme4
        End Get
    End Property
    Private Shared ReadOnly Property COLORSCHEME_5_DATA As String
        Get
            Return My.Settings.TerminalColorScheme5
        End Get
    End Property
    Private Shared ReadOnly Property COLORSCHEME_6_DATA As String
        Get
            Return My.Settings.TerminalColorScheme6
        End Get
    End Property
    ''' <summary>
    ''' The tab colours follow the same pattern, with one setting per stored scheme and suffixes 2
    ''' to 6 matching the scheme data above.
    ''' </summary>
    Private Shared ReadOnly Property TABCOLOR_2_DATA As String
        Get
            Return My.Settings.TerminalTabColors2
        End Get
    End Property
    Private Shared ReadOnly Property TABCOLOR_3_DATA As String
        Get
            Return My.Settings.TerminalTabColors3
        End Get
    End Property
    Private Shared ReadOnly Property TABCOLOR_4_DATA As String
        Get
            Return My.Settings.TerminalTabColors4
        End Get
    End Property
    Private Shared ReadOnly Property TABCOLOR_5_DATA As String
        Get
            Return My.Settings.TerminalTabColors5
        End Get
    End Property
    Private Shared ReadOnly Property TABCOLOR_6_DATA As String
        Get
            Return My.Settings.TerminalTabColors6
        End Get
    End Property

    ' search window
    ''' <summary>The key of the search window passed to Runtime.Windows.Show.</summary>
    Private Const SEARCH_WINDOW_KEY As String = "ConnectionSearch"
    ''' <summary>
    ''' Ends with a space so the name that follows can be appended directly to it.
    ''' </summary>
    Private Const MSG_SEARCH_SWITCH_FROM As String = "Search: switching from "
End Class
