' Collects schema validation events of error severity through the handler, then formats up to five
' of them into a localized report that gives each error's line number, with a note of the total
' count when more were collected.
Imports System.Text
Imports System.Xml.Schema
Imports System.Security.Cryptography

Public Class XmlValidationErrorBuilder
  Const MaxErrorsFromXmlValidation As Int32 = 5
  Private _errorList As List(Of ValidationEventArgs) = New List(Of ValidationEventArgs)

  Public Sub ValidationEventHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
    ' Warnings are dropped, so they never appear in the report.
    If args.Severity = XmlSeverityType.Error Then
      _errorList.Add(args)
    End If
  End Sub

  Public Function GetErrors() As String
    ' Returns Nothing, not an empty string, when no errors were collected.
    If _errorList.Count = 0 Then Return Nothing
    Dim errorCounter = 0
    Dim sb As StringBuilder = New StringBuilder
    For Each error1 In _errorList
      ' With 7 errors, five lines are written and the note then shows 7, which is the full count.
      If errorCounter >= MaxErrorsFromXmlValidation Then
        sb.Append(My.Resources.Langstr_GenXmlValidationEllipsis + _errorList.Count.ToString + My.Resources.Langstr_GenXmlValidationEllipsisSuffix)
        Exit For
      End If
      sb.Append(My.Resources.Langstr_GenXmlValidationLineNumberPrefix + CStr(error1.Exception.LineNumber) + My.Resources.Langstr_GenXmlValidationLineNumberSuffix)
      sb.AppendLine(error1.Message)
      errorCounter = errorCounter + 1
    Next
    Return sb.ToString
  End Function

End Class
