' Acts as a host plugin for electronic signature capture, implementing four host interfaces. Its
' settings come from the host as XML through the SettingsAction event and are cached on first use.
' The host must therefore handle that event before calling any member that reads settings:
' UsePlugin, CaptureSignature, SortOrder or Enabled. UsePlugin and CaptureSignature decide whether
' a signature applies to a ledger or transaction code, and GetESignature shows the capture dialog.
' EditSettings loads, edits and saves settings through the host's events.
Imports System.ComponentModel

Imports IBSPI
Imports FlSigCaptLib

Imports NORVORA
Imports J2BasePI

Namespace J2_Wacom_eSignature_PI
Public Class PI
  Implements iJ2BasePI
  Implements IIBSPI
  Implements iJ2BaseSettingsPI
  Implements iESignature

  ''' <summary>
  ''' Shows the capture form modally and returns its signature data only when the dialog ends with
  ''' OK; otherwise it returns Nothing. The form is disposed after its data is read.
  ''' </summary>
  Public Function GetESignature() As clsESignatureData Implements iESignature.GetESignature
    Dim oSignature As clsESignatureData = Nothing
    Using f As New frmCaptureSignature
      If f.ShowDialog = DialogResult.OK Then
        oSignature = f.oESignatureData
      End If
    End Using
    Return oSignature
  End Function
  ''' <summary>
  ''' The flag res holds the inverse of the matching setting and is negated again on return, so the
  ''' result is just that setting. For example, Sales with Transactions and
  ''' CaptureSignatureInSalesTransactions True gives res False and returns True. Unlisted ledgers
  ''' and sub-ledgers return False.
  ''' </summary>
  Public Function UsePlugin(Ledger As IBS_DAL.enumLedger, SubLedger As IBS_DAL.enumSubLedger) As Boolean Implements IIBSPI.UsePlugin
    Dim res As Boolean = True
    GetSettings()
    Select Case Ledger
      Case IBS_DAL.enumLedger.Sales
        Select Case SubLedger
          Case IBS_DAL.enumSubLedger.Transactions
            res = Not _Settings.CaptureSignatureInSalesTransactions
          Case IBS_DAL.enumSubLedger.Delivery
            res = Not _Settings.CaptureSignatureInSalesDeliveries
          Case IBS_DAL.enumSubLedger.Orders
            res = Not _Settings.CaptureSignatureInSalesOrders
          Case Else
            res = True
        End Select
      Case IBS_DAL.enumLedger.Purchases
        Select Case SubLedger
          Case IBS_DAL.enumSubLedger.Transactions
            res = Not _Settings.CaptureSignatureInPurchasesTransactions
          Case IBS_DAL.enumSubLedger.Delivery
            res = Not _Settings.CaptureSignatureInPurchasesDeliveries
          Case IBS_DAL.enumSubLedger.Orders
            res = Not _Settings.CaptureSignatureInPurchasesOrders
          Case Else
            res = True
        End Select
      Case Else
        res = True
    End Select
    Return Not res
  End Function
  Public Function CaptureSignature(TranCode As String) As Boolean Implements iESignature.CaptureSignature
    GetSettings()
    ' Matches after trimming both sides and ignoring case, so " inv01 " matches a trigger of
    ' "INV01"; an empty trigger list returns False.
    Return _Settings.TriggerTranCodes.Cast(Of StringValue).Where(Function(x) x.Value.Trim.Equals(TranCode.Trim, StringComparison.InvariantCultureIgnoreCase)).Any
  End Function

#Region "Settings"
  Public Event PropertyGridSettings As CancelEventHandler Implements iJ2BaseSettingsPI.PropertyGridSettings
  Public Event SettingsAction As J2BasePI.PluginSettingsEventHandler Implements iJ2BaseSettingsPI.SettingsAction
  Public Property enuSettingsType As J2BasePI.App_Library.enumPluginSettingsType Implements iJ2BaseSettingsPI.enuSettingsType
  Public Property GetSuffixName As String = "" Implements iJ2BaseSettingsPI.GetSuffixName
  ''' <summary>
  ''' Throws when no handler is attached, so the host must subscribe to SettingsAction first;
  ''' callers read e.SettingValue after the handler returns.
  ''' </summary>
  Friend Sub RaiseSettingAction(ByRef e As J2BasePI.PluginSettingsEventArgs)
    If SettingsActionEvent IsNot Nothing Then
      RaiseEvent SettingsAction(Me, e)
    Else
      Throw New Exception("Event 'SettingsAction' is not handled!")
    End If
  End Sub
#End Region

  Private ReadOnly Property Name As String Implements IIBSPI.Name
    Get
      Return "Get Wacom eSignature"
    End Get
  End Property

  Private Sub PluginInitialized() Implements iJ2BasePI.PluginInitialized

  End Sub
  Public ReadOnly Property SortOrder As Byte Implements iJ2BasePI.SortOrder
    Get
      GetSettings()
      Return _Settings.SortOrder
    End Get
  End Property
  Public ReadOnly Property Enabled As Boolean
    Get
      GetSettings()
      Return _Settings.Enabled
    End Get
  End Property
  Public ReadOnly Property AboutAuthor As String Implements iJ2BasePI.AboutAuthor
    Get
      Return "NORVORA Limited Development Team"
    End Get
  End Property

  Public ReadOnly Property AboutCopyright As String Implements iJ2BasePI.AboutCopyright
    Get
      Return "© NORVORA Limited"
    End Get
  End Property

  Public ReadOnly Property AboutDescription As String Implements iJ2BasePI.AboutDescription
    Get
      Return "NORVORA Software Get Wacom eSignature"
    End Get
  End Property

  Public ReadOnly Property AboutFullName As String Implements iJ2BasePI.AboutFullName
    Get
      Return "NORVORA Software Get Wacom eSignature"
    End Get
  End Property
  Public ReadOnly Property AboutDate As Date Implements iJ2BasePI.AboutDate
    Get
      Return System.Reflection.Assembly.GetExecutingAssembly.LastWriteTime
    End Get
  End Property
  Public ReadOnly Property AboutVersion As Version Implements iJ2BasePI.AboutVersion
    Get
      Return System.Reflection.Assembly.GetExecutingAssembly.AssemblyVersion
    End Get
  End Property

  Public ReadOnly Property DLLFile As String Implements iJ2BasePI.DLLFile
    Get
      Return New IO.FileInfo(Reflection.Assembly.GetExecutingAssembly.Location).FullName
    End Get
  End Property

  Private _ContextMenuStrip As ContextMenuStrip = Nothing
  Public ReadOnly Property ContextMenuStrip As System.Windows.Forms.ContextMenuStrip Implements iJ2BasePI.ContextMenuStrip
    Get
      Return _ContextMenuStrip
    End Get
  End Property
  Public ReadOnly Property ToolTipText As String Implements iJ2BasePI.ToolTipText
    Get
      Return AboutDescription
    End Get
  End Property
  Public ReadOnly Property UID As Guid Implements iJ2BasePI.UID
    Get
      ' A fixed identifier, parsed on each read, so the plugin reports the same UID every run.
      Return Guid.Parse("5C34BD61-8869-4DA1-B7B1-6D3567DBC7F6")
    End Get
  End Property


  Public ReadOnly Property Logo As Image Implements iJ2BasePI.Logo
    Get
      Return My.Resources.J2_Wacom_eSignature
    End Get
  End Property

  ''' <summary>
  ''' Cache filled once by GetSettings; later reads reuse it without asking the host again.
  ''' </summary>
  Friend _Settings As clsPluginSettings = Nothing
  Private Sub GetSettings()
    If _Settings Is Nothing Then
      Dim e As New J2BasePI.PluginSettingsEventArgs With {.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.Get, .Plugin = Me, .SettingName = "General"}
      RaiseSettingAction(e)
      If e.SettingValue IsNot Nothing Then
        _Settings = clsPluginSettings.DeserializeFromXML(e.SettingValue)
      Else
        ' A Get request that leaves SettingValue as Nothing is fatal here, unlike in EditSettings.
        Throw New Exception("Could not get Settings for this Plugin!")
      End If
    End If
  End Sub
  ''' <summary>
  ''' Loads a fresh copy rather than the cached _Settings and does nothing if the host returns no
  ''' value; the cache is not updated after saving.
  ''' </summary>
  Public Sub EditSettings() Implements iJ2BaseSettingsPI.EditSettings
    Dim Settings As clsPluginSettings = Nothing
    Dim e As New J2BasePI.PluginSettingsEventArgs With {.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.Get, .Plugin = Me, .SettingName = "General"}
    RaiseSettingAction(e)
    If e.SettingValue IsNot Nothing Then
      Settings = clsPluginSettings.DeserializeFromXML(e.SettingValue)
      ' Cancel starts True, so the PropertyGridSettings handler must clear it for the edited
      ' settings to be saved; the settings object itself is passed as the sender.
      Dim ce As New CancelEventArgs With {.Cancel = True}
      RaiseEvent PropertyGridSettings(Settings, ce)
      If Not ce.Cancel Then
        ' Reuses the same event args, switching the action to Save and carrying the edited
        ' settings back as XML.
        e.SettingValue = Settings.SerializeToXML
        e.SettingAction = J2BasePI.PluginSettingsEventArgs.enumSettingAction.Save
        RaiseSettingAction(e)
      End If
    End If
  End Sub
End Class

End Namespace
