''' <summary>
''' The window of a launch tool run for one connection (ConnectionInfo.LaunchToolFrm, beside
''' LaunchToolJobHandle, LaunchToolRetVarsDict and LaunchToolFinishedWithSuccess). Not the
''' LaunchToolInfoForm viewer.
''' </summary>
Public Class LaunchToolForm
End Class
