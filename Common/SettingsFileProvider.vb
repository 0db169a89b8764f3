Imports System.Configuration
Imports System.IO

''' <summary>
''' Keeps My.Settings in an XML file of its own, in the user's application data folder under the
''' program's assembly name. Mono's user.config names its section after the settings class, and
''' its reader refuses a name that begins with a full-width letter (ＮＥＳ…, ＮＳＦ…).
''' </summary>
Public Class SettingsFileProvider
    Inherits SettingsProvider

    Public Overrides Property ApplicationName As String = GetType(SettingsFileProvider).Assembly.GetName().Name

    Public Sub New()
        Initialize(GetType(SettingsFileProvider).Name, Nothing)
    End Sub

    Private ReadOnly Property FileName() As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ApplicationName, "settings.xml")
        End Get
    End Property

    Public Overrides Function GetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim saved = If(File.Exists(FileName), XElement.Load(FileName), New XElement("settings"))
        Dim values As New SettingsPropertyValueCollection
        For Each p As SettingsProperty In collection
            Dim value As New SettingsPropertyValue(p)
            Dim setting = saved.Elements("setting").FirstOrDefault(Function(x) x.@name = p.Name)
            If setting IsNot Nothing Then value.SerializedValue = setting.Value
            values.Add(value)
        Next
        Return values
    End Function

    Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyValueCollection)
        Directory.CreateDirectory(Path.GetDirectoryName(FileName))
        Dim saved As New XElement("settings", From v In collection.Cast(Of SettingsPropertyValue)()
                                              Select New XElement("setting", New XAttribute("name", v.Name), v.SerializedValue))
        saved.Save(FileName)
    End Sub
End Class

Namespace My
    Partial Friend NotInheritable Class MySettings
        Public Sub New()
            Dim provider As New SettingsFileProvider
            Providers.Add(provider)
            For Each p As SettingsProperty In Properties
                p.Provider = provider
            Next
        End Sub
    End Class
End Namespace
