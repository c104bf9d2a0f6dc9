Imports System.IO
Imports WeifenLuo.WinFormsUI.Docking
Imports WinSSHTerm.Tools
Imports WinSSHTerm.Core.Info
Imports WinSSHTerm.Core.Runtime
Namespace Config.Settings
Public Class Save
    ''' <summary>
    ''' Window settings are saved before the layout, so a layout failure, reported by its own
    ''' handler, does not lose them.
    ''' </summary>
    Public Shared Sub Main()
        Try
            'Save state and display config 
            With _MainForm
                'Form state is saved in normal state. So if maximized
                'change the state in normal state and maximize afterwards
                If .WindowState = FormWindowState.Normal Then
                    My.Settings.WindowLocation = .Location
                    My.Settings.WindowSize = .Size
                ElseIf .WindowState = FormWindowState.Maximized And Not .WindowState = FormWindowState.Minimized Then
                    My.Settings.WindowLocation = .Location
                    My.Settings.WindowSize = .Size
                    ' RestoreBounds holds the normal-state bounds, which Load applies before
                    ' maximizing again.
                    My.Settings.WindowPrevLocation = .RestoreBounds.Location
                    My.Settings.WindowPrevSize = .RestoreBounds.Size
                ElseIf .WindowState = FormWindowState.Minimized Then
                    ' Only restore bounds are stored; WindowLocation and WindowSize keep their
                    ' last values.
                    My.Settings.WindowPrevLocation = .RestoreBounds.Location
                    My.Settings.WindowPrevSize = .RestoreBounds.Size
                End If
                My.Settings.WindowAppearance = .WindowState
                My.Settings.WindowFullscreen = .Fullscreen.Value
                My.Settings.Save()
            End With

            'Save layout of panels
            SavePanelsToXML()

        Catch ex As Exception
            'Nothing really critical, so don't bother user by displaying error
            MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.MultipleOccurrences_ExceptionSaveSettings & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the layout file only when its content changes: the layout is serialized to a temp
    ''' file first and compared.
    ''' </summary>
    Public Shared Sub SavePanelsToXML()
        Try
            If Not Directory.Exists(Core.Info.Settings.SettingsPath) Then
                System.IO.Directory.CreateDirectory(Core.Info.Settings.SettingsPath)
            End If

            ' GetTempFileName creates an empty file, which SaveAsXml overwrites.
            Dim tempDockXMLfilename As String = IO.Path.GetTempFileName()

            'path of the file that stores the window layout
            Dim dockPanelLayoutFilePath As String = Core.Info.Settings.SettingsPath & IO.Path.DirectorySeparatorChar & Core.Info.Settings.LayoutFileName

            _MainForm.DockPanel.SaveAsXml(tempDockXMLfilename)

            'if configuration file differences compare to new layout, write dock configuration of panels to XML file
            If (Not Misc.FileEqual(tempDockXMLfilename, dockPanelLayoutFilePath)) Then
                _MainForm.DockPanel.SaveAsXml(dockPanelLayoutFilePath)
            End If
            System.IO.File.Delete(tempDockXMLfilename)
        Catch ex As Exception
            'Nothing really critical, so don't bother user by displaying error
            MessageCollector.AddMessage(Tools.MsgClass.ErrorMsg, My.Resources.MultipleOccurrences_ExceptionSaveTreeConnections & ex.Message, False)
        End Try
    End Sub
End Class
End Namespace
