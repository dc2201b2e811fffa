' Stand-in for the host accounting program's plug-in contract: the members that its plug-ins implement
' and the settings event through which the host keeps each plug-in's settings.
Imports System.ComponentModel

Namespace J2BasePI
  Public Interface iJ2BasePI
    Sub PluginInitialized()
    ReadOnly Property SortOrder As Byte
    ReadOnly Property AboutAuthor As String
    ReadOnly Property AboutCopyright As String
    ReadOnly Property AboutDescription As String
    ReadOnly Property AboutFullName As String
    ReadOnly Property AboutDate As Date
    ReadOnly Property AboutVersion As Version
    ReadOnly Property DLLFile As String
    ReadOnly Property ContextMenuStrip As ContextMenuStrip
    ReadOnly Property ToolTipText As String
    ReadOnly Property UID As Guid
    ReadOnly Property Logo As Image
  End Interface

  Public Interface iJ2BaseSettingsPI
    Event PropertyGridSettings As CancelEventHandler
    Event SettingsAction As PluginSettingsEventHandler
    Property enuSettingsType As App_Library.enumPluginSettingsType
    Property GetSuffixName As String
    Sub EditSettings()
  End Interface

  Public Delegate Sub PluginSettingsEventHandler(sender As Object, e As PluginSettingsEventArgs)

  Public Class PluginSettingsEventArgs
    Inherits EventArgs
    Public Enum enumSettingAction
      [Get]
      Save
    End Enum
    Public Property SettingAction As enumSettingAction
    Public Property Plugin As Object
    Public Property SettingName As String
    Public Property SettingValue As String
  End Class
End Namespace

Namespace J2BasePI.App_Library
  Public Enum enumPluginSettingsType
    [Default]
  End Enum
End Namespace
