Namespace My
    ''' <summary>
    ''' The other names the files use for the main window. Each reaches the one default instance
    ''' My.Forms._MainForm, so start-up, settings and preferences all work on the same window.
    ''' </summary>
    Partial Friend Module MyProject
        Partial Friend Class MyForms
            ''' <summary>The main window, as MyApplication.OnCreateMainForm names it.</summary>
            Public ReadOnly Property FormMain As _MainForm
                Get
                    Return Me._MainForm
                End Get
            End Property

            ''' <summary>The main window, as PreferencesForm names it.</summary>
            Public ReadOnly Property MainForm As _MainForm
                Get
                    Return Me._MainForm
                End Get
            End Property
        End Class
    End Module

    ''' <summary>
    ''' The main window, as PreferencesForm.2 reaches it (My.cnc.GetInstance()).
    ''' </summary>
    Friend Module cnc
        Public Function GetInstance() As _MainForm
            Return My.Forms._MainForm
        End Function
    End Module
End Namespace
