' Stand-in for the host programs the program starts but that can't be had here: the file-transfer client
' (WinSCP.exe), the X server (vcxsrv.exe) and WSL (wsl.exe). The build copies it under those names. It records the
' arguments it was given (one line a start, in <its own name>.args.log beside it), shows them in a window, and stays
' open until it is closed or killed. The X server's copy is bundled with Mono's runtime into one native executable, so
' that it runs under its own process name.
Imports System.IO

    Public Module Program

        Public Sub Main(args As String())
            Dim self As String = Reflection.Assembly.GetExecutingAssembly().Location
            ' Bundled with Mono's runtime (the X server), the assembly has no folder of its own.
            If Not Path.IsPathRooted(self) Then self = Process.GetCurrentProcess().MainModule.FileName
            Dim name As String = Path.GetFileName(self)
            Dim line As String = String.Join(" ", args.Select(Function(a) If(a.Contains(" "), """" & a & """", a)))
            File.AppendAllText(self & ".args.log", line & Environment.NewLine)
            Application.EnableVisualStyles()
            Using window As New Form With {.Text = name & " (stand-in)", .Width = 640, .Height = 200}
                window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill,
                                                     .Text = name & " " & line})
                Application.Run(window)
            End Using
        End Sub

    End Module
