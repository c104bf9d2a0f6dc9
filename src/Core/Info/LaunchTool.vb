Namespace Core.Info
''' <summary>
''' Launch tools. LaunchToolsInternalStringArray is the list a connection's LaunchToolInternal
''' may hold (its drop-down and the check on load); its first entry is the empty "none" entry.
''' </summary>
Public Class LaunchTool
    Public Shared ReadOnly LaunchToolsInternalStringArray As String() = {
        My.Resources.EmptyString}

    Public Shared ReadOnly URLGithubLaunchTools As String = My.Resources.URLGithubLaunchTools
End Class
End Namespace
