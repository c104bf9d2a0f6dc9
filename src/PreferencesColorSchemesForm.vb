' Lets the user edit five colour schemes, each made of 22 RGB entries plus three tab colours, and
' rename them. On load the shared Runtime scheme lists are copied into per-scheme working lists.
' Choosing a scheme in the list box copies its entries into the two grid-bound lists. Switching to
' another scheme, or closing with OK, writes the grid lists back into that scheme's working list
' by index. Only an OK close copies all working lists back into Runtime and serializes them, while
' a rename changes Runtime.ColorSchemeNamesList at once. Preset buttons, the .reg import and the
' cell clean-up all act on the grid-bound lists.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports WinSSHTerm.Core

Public Class PreferencesColorSchemesForm

    ''' <summary>
    ''' Data source of the scheme grid; holds the 22 entries of the scheme now shown, filled by
    ''' setColorSchemeSelection and read back by updateCurrentColorScheme.
    ''' </summary>
    Private colorSchemeList As BindingList(Of ColorRGB)
    ''' <summary>
    ''' Data source of the tab colour grid; holds the 3 tab colours of the scheme now shown.
    ''' </summary>
    Private tabColorList As BindingList(Of ColorRGB)
    ''' <summary>
    ''' List box index of the scheme now shown in the grids, or -1 when none has been loaded yet;
    ''' indexes 0 to 4 map to the lists numbered 2 to 6.
    ''' </summary>
    Private currentSelectedColorScheme As Integer
    ''' <summary>
    ''' Points at whichever numbered scheme list matches the selection, so preset and import writes
    ''' can update it directly as well as the grid list.
    ''' </summary>
    Private currentColorSchemeList As BindingList(Of ColorRGB)
    Private currentTabColorList As BindingList(Of ColorRGB)

    ''' <summary>
    ''' Working copies of Runtime.ColorScheme2List to ColorScheme6List, each 22 entries long after
    ''' Load; list box index 0 maps to list 2, index 4 to list 6.
    ''' </summary>
    Private colorSchemeList2 As BindingList(Of ColorRGB)
    Private colorSchemeList3 As BindingList(Of ColorRGB)
    Private colorSchemeList4 As BindingList(Of ColorRGB)
    Private colorSchemeList5 As BindingList(Of ColorRGB)
    Private colorSchemeList6 As BindingList(Of ColorRGB)

    ''' <summary>
    ''' Working copies of Runtime.TabColor2List to TabColor6List, each 3 entries long after Load,
    ''' mapped to list box indexes the same way.
    ''' </summary>
    Private tabColorList2 As BindingList(Of ColorRGB)
    Private tabColorList3 As BindingList(Of ColorRGB)
    Private tabColorList4 As BindingList(Of ColorRGB)
    Private tabColorList5 As BindingList(Of ColorRGB)
    Private tabColorList6 As BindingList(Of ColorRGB)

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        colorSchemeList2 = New BindingList(Of ColorRGB)
        colorSchemeList3 = New BindingList(Of ColorRGB)
        colorSchemeList4 = New BindingList(Of ColorRGB)
        colorSchemeList5 = New BindingList(Of ColorRGB)
        colorSchemeList6 = New BindingList(Of ColorRGB)

        tabColorList2 = New BindingList(Of ColorRGB)
        tabColorList3 = New BindingList(Of ColorRGB)
        tabColorList4 = New BindingList(Of ColorRGB)
        tabColorList5 = New BindingList(Of ColorRGB)
        tabColorList6 = New BindingList(Of ColorRGB)

        currentColorSchemeList = New BindingList(Of ColorRGB)
        currentTabColorList = New BindingList(Of ColorRGB)

        ' The data source is bound before colorSchemeList exists, so a SelectedIndexChanged raised
        ' by this binding finds colorSchemeList Nothing and the handler skips
        ' setColorSchemeSelection.
        lbxColorSchemes.DataSource = Runtime.ColorSchemeNamesList
        lbxColorSchemes.DisplayMember = "Name"
        lbxColorSchemes.SelectionMode = SelectionMode.One
        lbxColorSchemes.HorizontalScrollbar = True
        colorSchemeList = New BindingList(Of ColorRGB)
        dgvColorSchemeColors.DataSource = colorSchemeList
        tabColorList = New BindingList(Of ColorRGB)
        dgvTabColors.DataSource = tabColorList

        ' The import dialog picks exactly one existing file, filtered to registry export files.
        ofdPuTTYRegFile.Multiselect = False
        ofdPuTTYRegFile.CheckFileExists = True
        ofdPuTTYRegFile.FileName = Language.EmptyString
        ofdPuTTYRegFile.Filter = Language.PuTTYRegFileFilter

    End Sub

    ''' <summary>
    ''' Rebuilds every working list from Runtime with fresh ColorRGB objects, so edits in the grids
    ''' do not touch Runtime until an OK close copies them back.
    ''' </summary>
    Private Sub PreferencesColorSchemesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        colorSchemeList2.Clear()
        colorSchemeList3.Clear()
        colorSchemeList4.Clear()
        colorSchemeList5.Clear()
        colorSchemeList6.Clear()

        ' Indexes 0 to 21 require each Runtime scheme list to hold at least 22 entries; a shorter
        ' list throws here.
        For id = 0 To 21
            colorSchemeList2.Add(New ColorRGB(Runtime.ColorScheme2List(id).Red, Runtime.ColorScheme2List(id).Green, Runtime.ColorScheme2List(id).Blue))
            colorSchemeList3.Add(New ColorRGB(Runtime.ColorScheme3List(id).Red, Runtime.ColorScheme3List(id).Green, Runtime.ColorScheme3List(id).Blue))
            colorSchemeList4.Add(New ColorRGB(Runtime.ColorScheme4List(id).Red, Runtime.ColorScheme4List(id).Green, Runtime.ColorScheme4List(id).Blue))
            colorSchemeList5.Add(New ColorRGB(Runtime.ColorScheme5List(id).Red, Runtime.ColorScheme5List(id).Green, Runtime.ColorScheme5List(id).Blue))
            colorSchemeList6.Add(New ColorRGB(Runtime.ColorScheme6List(id).Red, Runtime.ColorScheme6List(id).Green, Runtime.ColorScheme6List(id).Blue))
        Next

        tabColorList2.Clear()
        tabColorList3.Clear()
        tabColorList4.Clear()
        tabColorList5.Clear()
        tabColorList6.Clear()

        ' Tab colour lists are read at indexes 0 to 2: disconnected, connected and the log level 0
        ' read-only row, in that order.
        For id = 0 To 2
            tabColorList2.Add(New ColorRGB(Runtime.TabColor2List(id).Red, Runtime.TabColor2List(id).Green, Runtime.TabColor2List(id).Blue))
            tabColorList3.Add(New ColorRGB(Runtime.TabColor3List(id).Red, Runtime.TabColor3List(id).Green, Runtime.TabColor3List(id).Blue))
            tabColorList4.Add(New ColorRGB(Runtime.TabColor4List(id).Red, Runtime.TabColor4List(id).Green, Runtime.TabColor4List(id).Blue))
            tabColorList5.Add(New ColorRGB(Runtime.TabColor5List(id).Red, Runtime.TabColor5List(id).Green, Runtime.TabColor5List(id).Blue))
            tabColorList6.Add(New ColorRGB(Runtime.TabColor6List(id).Red, Runtime.TabColor6List(id).Green, Runtime.TabColor6List(id).Blue))
        Next

        ' Setting -1 before the first selection stops setColorSchemeSelection from writing the
        ' still empty grid lists back into the freshly loaded working lists, which would fail on
        ' index 0 of an empty list.
        currentSelectedColorScheme = -1

        setColorSchemeSelection()
    End Sub

    ''' <summary>
    ''' Only an OK result saves anything; Cancel or the window's close box leaves Runtime colour
    ''' lists as they were at Load.
    ''' </summary>
    Private Sub PreferencesColorSchemesForm_Closing(sender As Object, e As EventArgs) Handles MyBase.FormClosing
        If DialogResult = DialogResult.OK Then
            ' The shown scheme is written back first, so grid edits reach its working list before
            ' setColorSchemesToSettings copies all five lists.
            If currentSelectedColorScheme <> -1 Then
                updateCurrentColorScheme()
            End If
            setColorSchemesToSettings()
        End If
    End Sub

    ''' <summary>
    ''' Shows the list box's selected scheme in both grids, after saving the previously shown scheme
    ''' back to its own working list.
    ''' </summary>
    Private Sub setColorSchemeSelection()
        ' With no selection the grids keep whatever they show and currentSelectedColorScheme stays
        ' unchanged.
        If lbxColorSchemes.SelectedIndex < 0 Then Exit Sub

        ' The write-back must run before Clear; clearing first would lose the grid edits of the
        ' previous scheme.
        If currentSelectedColorScheme <> -1 Then
            updateCurrentColorScheme()
            colorSchemeList.Clear()
            tabColorList.Clear()
        End If

        ' Stays 0 when no item reports selected, which then shows the first scheme.
        Dim selctedColorScheme As Integer = 0

        ' With SelectionMode.One the first selected item found is the only one; its index becomes
        ' both the local choice and the field used by later write-backs.
        For i = 0 To lbxColorSchemes.Items.Count - 1
            If lbxColorSchemes.GetSelected(i) Then
                selctedColorScheme = i
                currentSelectedColorScheme = i
                Exit For
            End If
        Next

        ' Index 0 to 4 picks working list 2 to 6; for any other index currentColorSchemeList keeps
        ' its previous target.
        Select Case selctedColorScheme
            Case 0
                currentColorSchemeList = colorSchemeList2
            Case 1
                currentColorSchemeList = colorSchemeList3
            Case 2
                currentColorSchemeList = colorSchemeList4
            Case 3
                currentColorSchemeList = colorSchemeList5
            Case 4
                currentColorSchemeList = colorSchemeList6
        End Select

        ' Column 0 of each row receives the row number, 0 to 21, matching the entry's position in
        ' the scheme.
        If Not currentColorSchemeList Is Nothing Then
            For id = 0 To 21
                colorSchemeList.Add(currentColorSchemeList(id))
                dgvColorSchemeColors(0, id).Value = id
            Next
        End If

        ' Column 1 gets a fixed label per row: row 0 background, rows 1 to 16 the eight normal
        ' then eight bright terminal colours, rows 17 to 21 bold, background and underline text,
        ' cursor text and cursor colour.
        dgvColorSchemeColors(1, 0).Value = Language.PreferencesColorSchemeBackground
        dgvColorSchemeColors(1, 1).Value = Language.BlackTerminalColor
        dgvColorSchemeColors(1, 2).Value = Language.RedTerminalColor
        dgvColorSchemeColors(1, 3).Value = Language.GreenTerminalColor
        dgvColorSchemeColors(1, 4).Value = Language.YellowTerminalColor
        dgvColorSchemeColors(1, 5).Value = Language.BlueTerminalColor
        dgvColorSchemeColors(1, 6).Value = Language.MagentaTerminalColor
        dgvColorSchemeColors(1, 7).Value = Language.CyanTerminalColor
        dgvColorSchemeColors(1, 8).Value = Language.WhiteTerminalColor
        dgvColorSchemeColors(1, 9).Value = Language.BrightBlackTerminalColor
        dgvColorSchemeColors(1, 10).Value = Language.BrightRedTerminalColor
        dgvColorSchemeColors(1, 11).Value = Language.BrightGreenTerminalColor
        dgvColorSchemeColors(1, 12).Value = Language.BrightYellowTerminalColor
        dgvColorSchemeColors(1, 13).Value = Language.BrightBlueTerminalColor
        dgvColorSchemeColors(1, 14).Value = Language.BrightMagentaTerminalColor
        dgvColorSchemeColors(1, 15).Value = Language.BrightCyanTerminalColor
        dgvColorSchemeColors(1, 16).Value = Language.BrightWhiteTerminalColor
        dgvColorSchemeColors(1, 17).Value = Language.PreferencesBoldText
        dgvColorSchemeColors(1, 18).Value = Language.PreferencesBoldTextInBackground
        dgvColorSchemeColors(1, 19).Value = Language.PreferencesUnderlinedTextInBackground
        dgvColorSchemeColors(1, 20).Value = Language.PreferencesCursorTextColor
        dgvColorSchemeColors(1, 21).Value = Language.PreferencesCursorColor

        ' The same index mapping as above picks the tab colour list of the scheme.
        Select Case selctedColorScheme
            Case 0
                currentTabColorList = tabColorList2
            Case 1
                currentTabColorList = tabColorList3
            Case 2
                currentTabColorList = tabColorList4
            Case 3
                currentTabColorList = tabColorList5
            Case 4
                currentTabColorList = tabColorList6
        End Select

        If Not currentTabColorList Is Nothing Then
            For id = 0 To 2
                tabColorList.Add(currentTabColorList(id))
            Next
        End If

        ' Labels for the three tab colour rows go in column 0; columns 1 to 3 hold red, green and
        ' blue.
        dgvTabColors(0, 0).Value = Language.PreferencesTabColorDisconnected
        dgvTabColors(0, 1).Value = Language.PreferencesTabColorConnected
        dgvTabColors(0, 2).Value = Language.PreferencesTabColorLogLevel0ReadOnly

    End Sub

    ''' <summary>
    ''' Renames the shown scheme through a modal dialog; the new name goes straight into
    ''' Runtime.ColorSchemeNamesList, the list box's data source, and does not wait for an OK close.
    ''' </summary>
    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        ' Nothing happens until a scheme has been shown, since currentSelectedColorScheme is -1
        ' before that.
        If currentSelectedColorScheme >= 0 Then
            Dim selectedColorScheme As ColorSchemeName = CType(lbxColorSchemes.Items(currentSelectedColorScheme), ColorSchemeName)
            Using renameForm As PreferencesColorSchemeRenameForm = New PreferencesColorSchemeRenameForm(selectedColorScheme.Name)
                Dim dr As DialogResult = renameForm.ShowDialog
                If dr = DialogResult.OK Then
                    selectedColorScheme.Name = renameForm.getColorSchemeName()
                    ' The item is assigned back into the list by index after its Name changes, so
                    ' the list holds the renamed entry at the same position.
                    Runtime.ColorSchemeNamesList(currentSelectedColorScheme) = selectedColorScheme
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Fills the three tab colour rows with fixed light values: row 0 gets 85,85,85, row 1 gets
    ''' 250,250,248 and row 2 gets 231,231,222.
    ''' </summary>
    Private Sub btnSetDefaultTabColorsLight_Click(sender As Object, e As EventArgs) Handles btnSetDefaultTabColorsLight.Click
        Dim defaultDisconnectedColor As ColorRGB = New ColorRGB
        Dim defaultConnectedColor As ColorRGB = New ColorRGB
        Dim defaultInstanceConnectedColor As ColorRGB = New ColorRGB

        defaultDisconnectedColor.Red = 85
        defaultDisconnectedColor.Green = 85
        defaultDisconnectedColor.Blue = 85

        defaultConnectedColor.Red = 250
        defaultConnectedColor.Green = 250
        defaultConnectedColor.Blue = 248

        defaultInstanceConnectedColor.Red = 231
        defaultInstanceConnectedColor.Green = 231
        defaultInstanceConnectedColor.Blue = 222

        ' Values are written into grid cells, columns 1 to 3 for red, green and blue, so they
        ' reach tabColorList through the grid binding and are saved only by a later write-back and
        ' an OK close.
        dgvTabColors(1, 0).Value = defaultDisconnectedColor.Red
        dgvTabColors(2, 0).Value = defaultDisconnectedColor.Green
        dgvTabColors(3, 0).Value = defaultDisconnectedColor.Blue

        dgvTabColors(1, 1).Value = defaultConnectedColor.Red
        dgvTabColors(2, 1).Value = defaultConnectedColor.Green
        dgvTabColors(3, 1).Value = defaultConnectedColor.Blue

        dgvTabColors(1, 2).Value = defaultInstanceConnectedColor.Red
        dgvTabColors(2, 2).Value = defaultInstanceConnectedColor.Green
        dgvTabColors(3, 2).Value = defaultInstanceConnectedColor.Blue
    End Sub

    ''' <summary>
    ''' Dark counterpart of the light defaults: row 0 gets 131,148,150, row 1 gets 0,28,34 and row 2
    ''' gets 73,85,86, written into the grid the same way.
    ''' </summary>
    Private Sub btnSetDefaultTabColorsDark_Click(sender As Object, e As EventArgs) Handles btnSetDefaultTabColorsDark.Click
        Dim defaultDisconnectedColor As ColorRGB = New ColorRGB
        Dim defaultConnectedColor As ColorRGB = New ColorRGB
        Dim defaultInstanceConnectedColor As ColorRGB = New ColorRGB

        defaultDisconnectedColor.Red = 131
        defaultDisconnectedColor.Green = 148
        defaultDisconnectedColor.Blue = 150

        defaultConnectedColor.Red = 0
        defaultConnectedColor.Green = 28
        defaultConnectedColor.Blue = 34

        defaultInstanceConnectedColor.Red = 73
        defaultInstanceConnectedColor.Green = 85
        defaultInstanceConnectedColor.Blue = 86

        dgvTabColors(1, 0).Value = defaultDisconnectedColor.Red
        dgvTabColors(2, 0).Value = defaultDisconnectedColor.Green
        dgvTabColors(3, 0).Value = defaultDisconnectedColor.Blue

        dgvTabColors(1, 1).Value = defaultConnectedColor.Red
        dgvTabColors(2, 1).Value = defaultConnectedColor.Green
        dgvTabColors(3, 1).Value = defaultConnectedColor.Blue

        dgvTabColors(1, 2).Value = defaultInstanceConnectedColor.Red
        dgvTabColors(2, 2).Value = defaultInstanceConnectedColor.Green
        dgvTabColors(3, 2).Value = defaultInstanceConnectedColor.Blue
    End Sub

    ''' <summary>
    ''' Replaces the five Runtime scheme lists and five Runtime tab lists with new ColorRGB copies
    ''' of the working lists, so later edits in this form do not reach Runtime through shared
    ''' objects.
    ''' </summary>
    Private Sub setColorSchemesToSettings()
        Runtime.ColorScheme2List.Clear()
        Runtime.ColorScheme3List.Clear()
        Runtime.ColorScheme4List.Clear()
        Runtime.ColorScheme5List.Clear()
        Runtime.ColorScheme6List.Clear()

        ' Each working scheme list must hold 22 entries and each tab list 3; a shorter list throws
        ' partway, after the Runtime lists were already cleared.
        For id = 0 To 21
            Runtime.ColorScheme2List.Add(New ColorRGB(colorSchemeList2(id).Red, colorSchemeList2(id).Green, colorSchemeList2(id).Blue))
            Runtime.ColorScheme3List.Add(New ColorRGB(colorSchemeList3(id).Red, colorSchemeList3(id).Green, colorSchemeList3(id).Blue))
            Runtime.ColorScheme4List.Add(New ColorRGB(colorSchemeList4(id).Red, colorSchemeList4(id).Green, colorSchemeList4(id).Blue))
            Runtime.ColorScheme5List.Add(New ColorRGB(colorSchemeList5(id).Red, colorSchemeList5(id).Green, colorSchemeList5(id).Blue))
            Runtime.ColorScheme6List.Add(New ColorRGB(colorSchemeList6(id).Red, colorSchemeList6(id).Green, colorSchemeList6(id).Blue))
        Next

        Runtime.TabColor2List.Clear()
        Runtime.TabColor3List.Clear()
        Runtime.TabColor4List.Clear()
        Runtime.TabColor5List.Clear()
        Runtime.TabColor6List.Clear()

        For id = 0 To 2
            Runtime.TabColor2List.Add(New ColorRGB(tabColorList2(id).Red, tabColorList2(id).Green, tabColorList2(id).Blue))
            Runtime.TabColor3List.Add(New ColorRGB(tabColorList3(id).Red, tabColorList3(id).Green, tabColorList3(id).Blue))
            Runtime.TabColor4List.Add(New ColorRGB(tabColorList4(id).Red, tabColorList4(id).Green, tabColorList4(id).Blue))
            Runtime.TabColor5List.Add(New ColorRGB(tabColorList5(id).Red, tabColorList5(id).Green, tabColorList5(id).Blue))
            Runtime.TabColor6List.Add(New ColorRGB(tabColorList6(id).Red, tabColorList6(id).Green, tabColorList6(id).Blue))
        Next

        ' Stores the schemes, their tab colours and names, which the main window reads at start.
        Tools.Misc.serializeColorSchemesToSettings()

    End Sub

    ''' <summary>
    ''' Copies the grid-bound lists back into the working lists of the scheme named by
    ''' currentSelectedColorScheme, entry by entry at the same index.
    ''' </summary>
    Private Sub updateCurrentColorScheme()
        Dim selectedColorSchemeList As BindingList(Of ColorRGB) = Nothing
        Dim currentTabColorSchemeList As BindingList(Of ColorRGB) = Nothing

        ' Indexes outside 0 to 4, including -1, leave both targets Nothing, so nothing is copied.
        Select Case currentSelectedColorScheme
            Case 0
                selectedColorSchemeList = colorSchemeList2
                currentTabColorSchemeList = tabColorList2
            Case 1
                selectedColorSchemeList = colorSchemeList3
                currentTabColorSchemeList = tabColorList3
            Case 2
                selectedColorSchemeList = colorSchemeList4
                currentTabColorSchemeList = tabColorList4
            Case 3
                selectedColorSchemeList = colorSchemeList5
                currentTabColorSchemeList = tabColorList5
            Case 4
                selectedColorSchemeList = colorSchemeList6
                currentTabColorSchemeList = tabColorList6
        End Select

        If Not selectedColorSchemeList Is Nothing Then
            For id = 0 To 21
                ' Assigning by index also carries back entries that preset or import code replaced
                ' with new ColorRGB objects in colorSchemeList.
                selectedColorSchemeList(id) = colorSchemeList(id)
            Next
        End If

        If Not currentTabColorSchemeList Is Nothing Then
            For id = 0 To 2
                currentTabColorSchemeList(id) = tabColorList(id)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Setting OK before Close is what makes the FormClosing handler save the schemes.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds a text of the grid's red, green and blue columns (2, 3 and 4) and puts it on the
    ''' clipboard, then shows it in a message box.
    ''' </summary>
    Private Sub btnCopyToClipboard_Click(sender As Object, e As EventArgs) Handles btnCopyToClipboard.Click
        Try
            Dim clipBoardText As String = Language.EmptyString
            ' The first line holds only row 2's triple, with no prefix; for values 205,49,49 it
            ' reads 205,49,49.
            clipBoardText &= dgvColorSchemeColors(2, 2).Value.ToString()
            clipBoardText = clipBoardText & "," & dgvColorSchemeColors(3, 2).Value.ToString()
            clipBoardText = clipBoardText & "," & dgvColorSchemeColors(4, 2).Value.ToString()
            ' Every row but 2 adds a line of the literal prefix, the row number, an equals sign
            ' and an opening quote, then its triple; row 0 with 0,0,0 gives Beta1A0="0,0,0.
            For i = 0 To 21
                If Not (i = 2) Then
                    clipBoardText &= vbCrLf & "Beta1A"
                    clipBoardText = clipBoardText & i.ToString & "="""
                    clipBoardText &= dgvColorSchemeColors(2, i).Value.ToString()
                    clipBoardText = clipBoardText & "," & dgvColorSchemeColors(3, i).Value.ToString()
                    clipBoardText = clipBoardText & "," & dgvColorSchemeColors(4, i).Value.ToString()
                End If
            Next
            Clipboard.SetText(clipBoardText)
            MsgBox(String.Format(Language.ColorSchemesCopyToClipboardMessageBox_1 & clipBoardText & Language.ColorSchemesCopyToClipboardMessageBox_2), MsgBoxStyle.Information)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closing without setting DialogResult means FormClosing does not save, so edits since Load
    ''' are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Imports colours from a registry export chosen by the user; each value name matching one of
    ''' 22 Language constants sets the grid row with the same position.
    ''' </summary>
    Private Sub btnLoadFromRegFile_Click(sender As Object, e As EventArgs) Handles btnLoadFromRegFile.Click
        Dim ofdRes As DialogResult = ofdPuTTYRegFile.ShowDialog()
        If ofdRes = Windows.Forms.DialogResult.OK Then
            Try
                Dim regObject As RegFileParser.RegFileObject = New RegFileParser.RegFileObject(ofdPuTTYRegFile.FileName)
                ' Every key in the file is scanned, so a name found under several keys is applied
                ' once per occurrence and the last one read wins.
                For Each entry In regObject.RegValues
                    For Each regentry In entry.Value
                        Dim valueName As String = regentry.Value.Entry
                        Select Case valueName
                            ' The order of these cases fixes the row: the first constant maps to
                            ' row 0 (background) and the last to row 21 (cursor colour).
                            Case Language.PuTTYRegValueBSTerm
                                setColorSchemeValuesFromRegFile(0, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSTerm_1
                                setColorSchemeValuesFromRegFile(1, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSXTerm
                                setColorSchemeValuesFromRegFile(2, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSGnomeTerminal
                                setColorSchemeValuesFromRegFile(3, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSKonsole
                                setColorSchemeValuesFromRegFile(4, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSLinux
                                setColorSchemeValuesFromRegFile(5, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSRxvt
                                setColorSchemeValuesFromRegFile(6, regentry.Value.Value)

                            Case Language.PuTTYRegValueBSVT100
                                setColorSchemeValuesFromRegFile(7, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSiTerm
                                setColorSchemeValuesFromRegFile(8, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSfTerm
                                setColorSchemeValuesFromRegFile(9, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSPuTTY
                                setColorSchemeValuesFromRegFile(10, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSWinSCP
                                setColorSchemeValuesFromRegFile(11, regentry.Value.Value)
                            Case Language.PuTTYRegValueBSSola
                                setColorSchemeValuesFromRegFile(12, regentry.Value.Value)
                            Case Language.PuTTYRegValueSolarized
                                setColorSchemeValuesFromRegFile(13, regentry.Value.Value)
                            Case Language.PuTTYRegValueMurena
                                setColorSchemeValuesFromRegFile(14, regentry.Value.Value)
                            Case Language.PuTTYRegValueBrogrammer
                                setColorSchemeValuesFromRegFile(15, regentry.Value.Value)
                            Case Language.PuTTYRegValueSceheme16
                                setColorSchemeValuesFromRegFile(16, regentry.Value.Value)
                            Case Language.PuTTYRegValueAtomOneLight
                                setColorSchemeValuesFromRegFile(17, regentry.Value.Value)
                            Case Language.PuTTYRegValueAtomOneDark
                                setColorSchemeValuesFromRegFile(18, regentry.Value.Value)
                            Case Language.PuTTYRegValueWindowsPowerShell
                                setColorSchemeValuesFromRegFile(19, regentry.Value.Value)
                            Case Language.PuTTYRegValueVintageBlueCMD
                                setColorSchemeValuesFromRegFile(20, regentry.Value.Value)
                            Case Language.PuTTYRegValueJSCaffeine
                                setColorSchemeValuesFromRegFile(21, regentry.Value.Value)
                        End Select
                    Next
                Next
            Catch ex As Exception
                ' Rows set before the failing entry keep their imported values; the error is
                ' written only to the console.
                Console.WriteLine(ex.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Parses one "r,g,b" value such as "255,0,0" into ColorRGB(255,0,0) and stores it in both the
    ''' grid list and the current working list at row id.
    ''' </summary>
    Private Sub setColorSchemeValuesFromRegFile(id As Integer, valueData As String)
        ' Fewer than three parts or a non-numeric part throws, and values are not limited to 0 to
        ' 255 here as they are in the grid clean-up.
        Dim splitValue() As String = valueData.Split(","c)
        colorSchemeList(id) = New ColorRGB(CInt(splitValue(0)), CInt(splitValue(1)), CInt(splitValue(2)))
        ' Writing the working list too keeps the import even if no write-back happens; with no
        ' scheme shown both lists are still empty and the assignment throws, which the caller
        ' catches.
        currentColorSchemeList(id) = New ColorRGB(CInt(splitValue(0)), CInt(splitValue(1)), CInt(splitValue(2)))
    End Sub

    ''' <summary>
    ''' Replaces all 22 entries of the shown scheme with those of Runtime.ColorScheme0List, in both
    ''' the grid list and the current working list.
    ''' </summary>
    Private Sub dem2AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btnSetDarkScheme.Click
        For id = 0 To 21
            colorSchemeList(id) = New ColorRGB(Runtime.ColorScheme0List(id).Red, Runtime.ColorScheme0List(id).Green, Runtime.ColorScheme0List(id).Blue)
            currentColorSchemeList(id) = New ColorRGB(Runtime.ColorScheme0List(id).Red, Runtime.ColorScheme0List(id).Green, Runtime.ColorScheme0List(id).Blue)
        Next
    End Sub

    ''' <summary>
    ''' Same as above but takes its values from Runtime.ColorScheme1List.
    ''' </summary>
    Private Sub dem3AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btnSetLightScheme.Click
        For id = 0 To 21
            colorSchemeList(id) = New ColorRGB(Runtime.ColorScheme1List(id).Red, Runtime.ColorScheme1List(id).Green, Runtime.ColorScheme1List(id).Blue)
            currentColorSchemeList(id) = New ColorRGB(Runtime.ColorScheme1List(id).Red, Runtime.ColorScheme1List(id).Green, Runtime.ColorScheme1List(id).Blue)
        Next
    End Sub

    ''' <summary>
    ''' The Nothing check covers the event raised while the constructor binds the list box, before
    ''' the grid lists exist.
    ''' </summary>
    Private Sub lbxColorSchemes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxColorSchemes.SelectedIndexChanged
        If Not colorSchemeList Is Nothing Then
            setColorSchemeSelection()
        End If
    End Sub

    ''' <summary>
    ''' Cleans the text of an edited colour cell as the user leaves it, so the value committed is a
    ''' number from 0 to 255.
    ''' </summary>
    Private Sub dgvColorSchemeColors_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvColorSchemeColors.CellLeave

        ' Only a cell in edit mode has an editing control; the cast requires that control to be a
        ' TextBox.
        If dgvColorSchemeColors.EditingControl IsNot Nothing Then
            Dim colorCellControl As TextBox = CType(dgvColorSchemeColors.EditingControl, TextBox)
            ' Columns 0 and 1 hold the row number and label, so only columns 2 to 4, red, green
            ' and blue, are cleaned.
            If dgvColorSchemeColors.CurrentCell.ColumnIndex >= 2 Then
                If Not String.IsNullOrEmpty(colorCellControl.Text) Then
                    ' Every match of the Language.OnlyNumbers pattern is removed from the text.
                    colorCellControl.Text = Regex.Replace(colorCellControl.Text, Language.OnlyNumbers, Language.EmptyString)
                End If

                ' Text left empty, by the user or by the removal above, becomes
                ' Language.StringZero.
                If String.IsNullOrEmpty(colorCellControl.Text) Then
                    colorCellControl.Text = Language.StringZero
                End If

                ' A value above 255 is replaced by Language.StringTwoFiftyFive; for example typing
                ' 300 leaves the cell holding that replacement.
                If Tools.Misc.stringToInt(colorCellControl.Text) > 255 Then
                    colorCellControl.Text = Language.StringTwoFiftyFive
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clean-up for the tab colour grid, covering the edits made directly in that grid.
    ''' </summary>
    Private Sub dgvTabColors_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvTabColors.CellLeave
        If dgvTabColors.EditingControl IsNot Nothing Then
            Dim colorCellControl As TextBox = CType(dgvTabColors.EditingControl, TextBox)
            ' Here column 0 holds the label, so columns 1 to 3 are the colour values.
            If dgvTabColors.CurrentCell.ColumnIndex >= 1 Then
                If Not String.IsNullOrEmpty(colorCellControl.Text) Then
                    colorCellControl.Text = Regex.Replace(colorCellControl.Text, Language.OnlyNumbers, Language.EmptyString)
                End If

                If String.IsNullOrEmpty(colorCellControl.Text) Then
                    colorCellControl.Text = Language.StringZero
                End If

                If Tools.Misc.stringToInt(colorCellControl.Text) > 255 Then
                    colorCellControl.Text = Language.StringTwoFiftyFive
                End If
            End If
        End If
    End Sub
End Class
