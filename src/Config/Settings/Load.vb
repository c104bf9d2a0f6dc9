Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.UI.Window
Imports WinSSHTerm.Tools
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.Core.Runtime
Namespace Config.Settings
''' <summary>
''' Restores the main form's geometry, full-screen state and dock layout. UnknownPanelIsVisible is
''' cleared only in the constructor, so once set it forces the default layout on every later
''' LoadPanelsFromXML call of this instance.
''' </summary>
Public Class Load
    'the form where everything is displayed
    Private _MainForm As _MainForm
    'true if a panel is visible that has not been visible on last start
    Private UnknownPanelIsVisible As Boolean
    Public Property MainForm() As _MainForm
        Set(ByVal value As _MainForm)
            _MainForm = value
        End Set
        Get
            Return _MainForm
        End Get
    End Property
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     Initiation of Settings.Load class.
    ''' </summary>
    ''' <param name="MainForm"></param>
    Public Sub New(ByVal MainForm As _MainForm)
        _MainForm = MainForm
        UnknownPanelIsVisible = False
    End Sub
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     Load window state and panel layout from the settings.
    ''' </summary>
    Sub Main()
        ' An exception here also skips LoadPanelsFromXML, so the panel layout is not loaded.
        Try
            With _MainForm
                'Load state before loading forms, for better appearance
                If My.Settings.WindowAppearance = FormWindowState.Normal Then
                    ' IsEmpty is true only for (0,0), so a window saved at exactly 0,0 keeps its
                    ' current location.
                    If Not My.Settings.WindowLocation.IsEmpty Then
                        .Location = My.Settings.WindowLocation
                    End If

                    If Not My.Settings.WindowSize.IsEmpty Then
                        .Size = My.Settings.WindowSize
                    End If

                ElseIf My.Settings.WindowAppearance = FormWindowState.Maximized Then
                    'Form state is saved in normal state. So if maximized
                    'change the state in normal state and maximize afterwards
                    If Not My.Settings.WindowPrevLocation.IsEmpty Then
                        ' These are the RestoreBounds written by Save, so un-maximizing later
                        ' returns to the last normal-state bounds.
                        .Location = My.Settings.WindowPrevLocation
                    End If
                    If Not My.Settings.WindowPrevSize.IsEmpty Then
                        .Size = My.Settings.WindowPrevSize
                    End If
                ElseIf My.Settings.WindowAppearance = FormWindowState.Minimized Then
                    If Not My.Settings.WindowPrevLocation.IsEmpty Then
                        .Location = My.Settings.WindowPrevLocation
                    End If
                    If Not My.Settings.WindowPrevSize.IsEmpty Then
                        .Size = My.Settings.WindowPrevSize
                    End If
                    ' A minimized window is never restored minimized; it opens normal at its
                    ' pre-minimize bounds.
                    .WindowState = FormWindowState.Normal
                Else
                    If Not My.Settings.WindowLocation.IsEmpty Then
                        .Location = My.Settings.WindowLocation
                    End If

                    If Not My.Settings.WindowSize.IsEmpty Then
                        .Size = My.Settings.WindowSize
                    End If
                    .WindowState = FormWindowState.Normal

                End If


                'validate window rectangle
                'if most of _MainForm is off screen, happens when disconnecting an external monitor
                Dim screenBounds As Rectangle = Screen.FromHandle(.Handle).Bounds
                ' Keeps at least 350 px of width and 200 px of height on screen. Example: screen
                ' Left 0, X -700, width 800 gives Right 100, so X becomes 350 - 800 = -450 and 350
                ' px show. Only Location changes; Size is kept.
                Dim window As Rectangle = .Bounds
                If window.Right < screenBounds.Left + 350 Then
                    window.X = screenBounds.Left + 350 - window.Width
                End If
                If window.Left > screenBounds.Right - 350 Then
                    ' Example: screen Right 1920 and X 1800 gives X 1570, leaving 350 px visible.
                    window.X = screenBounds.Right - 350
                End If
                If window.Bottom < screenBounds.Top + 200 Then
                    window.Y = screenBounds.Top + 200 - window.Height
                End If
                If window.Top > screenBounds.Bottom - 200 Then
                    window.Y = screenBounds.Bottom - 200
                End If
                .Location = window.Location

                'Now set maximization regardless previous setting
                If My.Settings.WindowAppearance = FormWindowState.Maximized Then
                    ' Maximizing after the clamp keeps the clamped bounds as RestoreBounds.
                    .WindowState = FormWindowState.Maximized
                End If

                If My.Settings.WindowFullscreen Then
                    .Fullscreen.Value = True

                    'Do only set window to full screen here, but do NOT call ToggleFullscreen() here
                    'Otherwise we will get problems when starting first time and full screen is set to true

                    'set window to full screen without any toggle functions
                    .Fullscreen.EnterFullscreen(False)

                    'set checked state for full screen menu entry
                    .mnuMenu2Item6.Checked = True

                End If

                Call LoadPanelsFromXML()
            End With
        Catch ex As Exception
            'Nothing important went wrong, no need to show the user
        End Try
    End Sub


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     Show panels that have been visible on last start.
    ''' </summary>
    Sub LoadPanelsFromXML()
        Try
            With MainForm
                'Reset references
                Core.Runtime.Windows.treePanel = Nothing
                Core.Runtime.Windows.configPanel = Nothing

                ' Close all panels, the defaults will load before the settings, and we don't care about the defaults.
                While .DockPanel.Contents.Count > 0
                    ' Always closes index 0, so the loop ends only if Close removes the content
                    ' from Contents. A content that is not a DockContent makes CType throw into
                    ' the default-layout catch.
                    CType(.DockPanel.Contents(0), DockContent).Close()
                End While

                Call Startup.CreatePanels()
                'Try to load windows on screen according to last session
                Dim saveLayoutFilePath As String = Core.Info.Settings.SettingsPath & IO.Path.DirectorySeparatorChar & Core.Info.Settings.LayoutFileName

                If IO.File.Exists(saveLayoutFilePath) Then
                    ' Read the layout file once.  Deserialize the panels as they are read so we can immediately show them
                    .DockPanel.LoadFromXml(saveLayoutFilePath, New DeserializeDockContent(AddressOf GetContentFromPersistString))
                Else
                    ' If we do not have a Layout file, then lets put them where they should be.
                    Startup.SetDefaultLayout()
                End If
                ' Set by GetContentFromPersistString during LoadFromXml for any persist string it
                ' does not map.
                If UnknownPanelIsVisible Then Startup.SetDefaultLayout()
            End With
        Catch ex As Exception
            'If an error occured return to default positions
            Startup.SetDefaultLayout()
            'Nothing important went wrong, no need to show the user
        End Try
    End Sub


    ''' <summary>
    ''' Connection entries return Nothing without setting the flag, so saved connection tabs are
    ''' dropped without forcing the default layout.
    ''' </summary>
    Private Function GetContentFromPersistString(ByVal persistString As String) As IDockContent
        Try

            ' Persist strings are full type names, so renaming or moving these classes makes old
            ' layout files fall back to the default layout.
            If persistString = GetType(UI.Window.Config).ToString Then
                Return Core.Runtime.Windows.configPanel
            ElseIf persistString = GetType(UI.Window.Tree).ToString Then
                Return Core.Runtime.Windows.treePanel
            ElseIf persistString = GetType(UI.Window.Connection).ToString Then
                Return Nothing
            Else
                'a window that has been visible last time is currently not shown
                UnknownPanelIsVisible = True
                Return Nothing
            End If

        Catch ex As Exception
            'error occured
        End Try

        Return Nothing
    End Function
End Class
End Namespace
