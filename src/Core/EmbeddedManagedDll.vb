' Loads managed assemblies that are embedded as manifest resources when normal probing fails.
' AssemblyResolve builds a resource name from the requested assembly's short name plus a suffix
' chosen by its prefix, and StreamToBytes copies that resource into memory for Assembly.Load.
Imports System.IO
Imports System.Reflection
Namespace Core
Public Module EmbeddedManagedDll
    'Serves cross architecture managed dll
    Public Function AssemblyResolve(ByVal sender As Object, ByVal e As System.ResolveEventArgs) As Assembly
        ' Only the short name is kept, so the version, culture and key in the request play no part
        ' in picking the resource.
        Dim shortAssemblyName As String = New AssemblyName(e.Name).Name

        Dim embeddedDllName As String = My.Resources.x86

        If shortAssemblyName.StartsWith(My.Resources.EmbeddedManagedDll_AssemblyResolve_Renci) Then
            embeddedDllName = My.Resources.Ck
        End If

        Using stream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(My.Resources.Core + shortAssemblyName + embeddedDllName + My.Resources.EmbeddedManagedDll_AssemblyResolve__dll)
            If stream IsNot Nothing Then
                Return Assembly.Load(StreamToBytes(stream))
            Else
                ' Returning Nothing leaves the assembly unresolved, so the load fails as it would
                ' without this handler.
                Return Nothing
            End If
        End Using
    End Function

    Private Function StreamToBytes(ByVal stream As Stream) As Byte()
        Dim length As Integer = If(stream.CanSeek, Convert.ToInt32(stream.Length), 0)
        Using memoryStream As MemoryStream = New MemoryStream(length)
            Dim block(4096) As Byte
            Dim bytesRead As Integer
            Do
                bytesRead = stream.Read(block, 0, block.Length)
                memoryStream.Write(block, 0, bytesRead)
            Loop While bytesRead > 0
            Return memoryStream.ToArray()
        End Using
    End Function
End Module
End Namespace
