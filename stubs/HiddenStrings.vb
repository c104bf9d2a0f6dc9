' Stand-in for the obfuscator's string decoder (abx.adn.Xy(), the obfuscated table Languages.Translation.Xy and
' the generated MagicLibrary.MyGenerator.GenerateString)
' that the project doesn't hold. It decodes nothing: every member call returns String.Empty (see README.md).
Imports System.Dynamic

Namespace abx

    Public Module HiddenStrings

        Public ReadOnly adn As Object = New EmptyStringDecoder()

    End Module

    Public Class EmptyStringDecoder
        Inherits DynamicObject

        Public Overrides Function TryInvokeMember(binder As InvokeMemberBinder, args() As Object, ByRef result As Object) As Boolean
            result = String.Empty
            Return True
        End Function

        Public Overrides Function TryGetMember(binder As GetMemberBinder, ByRef result As Object) As Boolean
            result = String.Empty
            Return True
        End Function

    End Class

End Namespace

Namespace Languages

    Public Module HiddenTranslation

        Public ReadOnly Translation As Object = New abx.EmptyStringDecoder()

    End Module

End Namespace

Namespace MagicLibrary

    Public Module HiddenGenerator

        Public ReadOnly MyGenerator As Object = New abx.EmptyStringDecoder()

    End Module

End Namespace
