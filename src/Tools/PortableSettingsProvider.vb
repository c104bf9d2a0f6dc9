Imports System.Configuration

Namespace Tools
''' <summary>
''' Keeps every setting as a child element of one Settings root in a single XML file. The element's
''' inner text holds the serialized value.
''' </summary>
Public Class PortableSettingsProvider
    Inherits System.Configuration.SettingsProvider

    Const elementName As String = "Settings"
    Dim m_SettingsXML As System.Xml.XmlDocument = Nothing
    ' Overrides the name
    Public Overrides ReadOnly Property Name() As String
        Get
            Return My.Application.Info.ProductName
        End Get
    End Property
    ' Overrides the application name
    Public Overrides Property ApplicationName() As String
        Get
            ' The setter ignores its value, so the file name always follows the product name.
            Return My.Application.Info.ProductName
        End Get
        Set(ByVal value As String)
            'Do nothing; does not change
        End Set
    End Property
    ' Initializes the provider
    Public Overrides Sub Initialize(ByVal name As String,
    ByVal col As System.Collections.Specialized.NameValueCollection)
        ' Registers under the product name rather than the supplied name.
        MyBase.Initialize(Me.ApplicationName, col)
    End Sub

    ' --  Gets the settings directory.
    'Override this to retrieve a custom directory
    Public Overridable Function GetAppSettingsPath() As String
        Return Core.Info.Settings.SettingsPath
    End Function
    ' -- Gets the file for retrieving and storing settings.
    Overridable Function GetAppSettingsFilename() As String
        ' The live file name is the product name plus the settings file extension.
        Return ApplicationName & Core.Info.Settings.SettingsFileExtension
    End Function

    Public Overrides Sub SetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal propvals As System.Configuration.SettingsPropertyValueCollection)
        'foreach property loop
        For Each propval As SettingsPropertyValue In propvals
            SetValue(propval)
        Next

        'Write the XmlDocument to disk
        Try
            Dim dateSuffix = Date.Now.ToString(Core.Info.SessionNameSuffixDateFormat)
            Dim newSettingsFilePath = System.IO.Path.Combine(GetAppSettingsPath, GetAppSettingsFilename)
            ' The date suffix keeps this intermediate copy apart from the live file. Two saves
            ' formatting to the same suffix share one name.
            Dim archivedSettingsFilePath = System.IO.Path.Combine(GetAppSettingsPath, ApplicationName & dateSuffix & Core.Info.Settings.SettingsFileExtension)

            ' GetTempFileName already creates an empty file, which Save overwrites.
            Dim newSettingsFileTempPath = System.IO.Path.GetTempFileName

            ' first save to temp file
            Me.SettingsXML.Save(newSettingsFileTempPath)

            'copy temp file to the archived path, writing through the OS buffer
            Misc.copyFileWriteThrough(newSettingsFileTempPath, archivedSettingsFilePath)

            ' The live file is rewritten only when its content differs, so an unchanged save
            ' leaves it untouched.
            If Misc.FileEqual(newSettingsFilePath, archivedSettingsFilePath) = False Then
                Misc.copyFileWriteThrough(archivedSettingsFilePath, newSettingsFilePath)
            End If

            ' These deletes run only if every earlier step succeeded. After a failure the temp and
            ' dated copies remain, and the only outcome is the error message.
            System.IO.File.Delete(archivedSettingsFilePath) 'delete archived copy
            System.IO.File.Delete(newSettingsFileTempPath) 'delete temp copy

        Catch ex As Exception
            'Report if the settings can't be saved, e.g. the file is write protected
            Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "An error occured saving the application settings.")
        End Try
    End Sub

    Public Overrides Function GetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal props As System.Configuration.SettingsPropertyCollection) As System.Configuration.SettingsPropertyValueCollection
        'Create new collection of values
        Dim values As New SettingsPropertyValueCollection()

        'Iterate through the settings to be retrieved
        For Each setting As SettingsProperty In props
            Dim value As New SettingsPropertyValue(setting)
            ' Values read from the file start out not dirty.
            value.IsDirty = False
            value.SerializedValue = GetValue(setting)
            values.Add(value)
        Next
        Return values
    End Function

    Private ReadOnly Property SettingsXML As Xml.XmlDocument
        Get
            ' Loaded once and cached. Later changes to the file on disk are not picked up.
            If Me.m_SettingsXML Is Nothing Then
                'If it has not already been loaded, try to load the settings file.
                Me.m_SettingsXML = New Xml.XmlDocument()
                Try
                    Me.m_SettingsXML.Load(System.IO.Path.Combine(Me.GetAppSettingsPath, Me.GetAppSettingsFilename))
                Catch exception As Xml.XmlException

                    ' Malformed XML stops the process with exit code 1 instead of replacing the
                    ' file with defaults.
                    MsgBox(String.Format(Core.Message.IncorrectWithPath, vbNewLine, vbNewLine, System.IO.Path.Combine(Me.GetAppSettingsPath, Me.GetAppSettingsFilename), vbNewLine, vbNewLine), MsgBoxStyle.Critical)
                    Environment.Exit(1)
                Catch exception As Exception
                    ' The load failed so try to create a new settings file.
                    Dim DocDeclaration As Xml.XmlDeclaration = Me.m_SettingsXML.CreateXmlDeclaration(Core.Info.XmlVersion, Core.Info.EncodingUTF8, String.Empty)
                    Me.m_SettingsXML.AppendChild(DocDeclaration)

                    Dim MainNode As Xml.XmlNode = Me.m_SettingsXML.CreateNode(Xml.XmlNodeType.Element, elementName, String.Empty)
                    Me.m_SettingsXML.AppendChild(MainNode)
                End Try
            End If
            Return Me.m_SettingsXML
        End Get
    End Property


    Private Function GetValue(ByVal setting As SettingsProperty) As String
        Dim Ret As String = String.Empty
        Try
            ' The setting name is used as an XPath step. A missing element falls back to the
            ' default value's text, or empty when there is none. Any exception also yields empty.
            Dim node As System.Xml.XmlNode = Me.SettingsXML.SelectSingleNode(elementName & "/" & setting.Name)

            If node Is Nothing Then
                If setting.DefaultValue IsNot Nothing Then
                    Ret = setting.DefaultValue.ToString
                Else
                    Ret = String.Empty
                End If
            Else
                Ret = node.InnerText
            End If

        Catch ex As Exception

        End Try
        Return Ret
    End Function

    Private Sub SetValue(ByVal propVal As SettingsPropertyValue)
        Dim Element As System.Xml.XmlElement = Nothing
        Try
            ' If the xml node exists then set the value
            Try
                ' The CType fails if the node is not an element. That failure is treated as
                ' missing, so a new element is appended.
                Element = CType(Me.SettingsXML.SelectSingleNode(elementName & "/" & propVal.Name), Xml.XmlElement)
            Catch ex As Exception
                Element = Nothing
            End Try
            ' An unset value (under Mono a Point or Size setting with no default has none) is
            ' written as the empty text, the form GetValue gives a missing one.
            If (Not Element Is Nothing) Then
                Element.InnerText = Convert.ToString(propVal.SerializedValue)
            Else
                'Create the node
                Element = Me.SettingsXML.CreateElement(propVal.Name)
                Element.InnerText = Convert.ToString(propVal.SerializedValue)
                Me.SettingsXML.SelectSingleNode(elementName).AppendChild(Element)
            End If
        Catch ex As Exception
            ' Errors are reported only once Element was assigned. Failures before that pass
            ' silently.
            If (Not (Element) Is Nothing) Then
                If (Not (Element.Name) Is Nothing) Then
                    Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, String.Format("An error occured setting the property {0}", Element.Name))
                Else
                    Core.Runtime.MessageCollector.AddMessage(MsgClass.ErrorMsg, "An error occured setting the properties")
                End If
            End If
        End Try
    End Sub

End Class

End Namespace
