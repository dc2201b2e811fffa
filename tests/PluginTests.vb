Imports System.ComponentModel

Public Class IdentityTests
  <Fact>
  Public Sub HostReadsThePluginsIdentity()
    Dim plugin As New PI
    Assert.Equal("Get Wacom eSignature", CType(plugin, IIBSPI).Name)
    Assert.Equal("NORVORA Software Get Wacom eSignature", plugin.ToolTipText)
    Assert.Equal(New Guid("5C34BD61-8869-4DA1-B7B1-6D3567DBC7F6"), plugin.UID)
    Assert.True(IO.File.Exists(plugin.DLLFile))
    ' AboutDate is expected to be the DLL file's last write time, not a fixed date.
    Assert.Equal(IO.File.GetLastWriteTime(plugin.DLLFile), plugin.AboutDate)
    Assert.Equal(GetType(PI).Assembly.GetName.Version, plugin.AboutVersion)
    Assert.Equal(New Size(48, 48), plugin.Logo.Size)
  End Sub
End Class

Public Class SettingsTests
  <Fact>
  Public Sub SettingsAreReadOnceFromTheHost()
    ' Two settings reads are expected to cost one Get, so the settings must be fetched from the
    ' host once and kept.
    Dim host As New TestHost(New clsPluginSettings With {.SortOrder = 7, .Enabled = True})
    Assert.Equal(7, host.Plugin.SortOrder)
    Assert.True(host.Plugin.Enabled)
    Assert.Equal(1, host.Gets)
  End Sub

  <Fact>
  Public Sub SettingsWithoutHostAnswerFail()
    ' With no handler the read must throw. A handler that leaves SettingValue as Nothing must give
    ' a different message, unlike the empty string from TestHost, which gives defaults.
    Dim ex As Exception = Assert.Throws(Of Exception)(Function() New PI().SortOrder)
    Assert.Equal("Event 'SettingsAction' is not handled!", ex.Message)

    Dim plugin As New PI
    AddHandler plugin.SettingsAction, Sub(sender, e)
                                      End Sub
    ex = Assert.Throws(Of Exception)(Function() plugin.Enabled)
    Assert.Equal("Could not get Settings for this Plugin!", ex.Message)
  End Sub

  <Fact>
  Public Sub EditSettingsSavesOnlyWhenNotCancelled()
    Dim host As New TestHost
    AddHandler host.Plugin.PropertyGridSettings,
      Sub(sender As Object, e As CancelEventArgs)
        Dim settings As clsPluginSettings = CType(sender, clsPluginSettings)
        ' On the first edit the settings are defaults, so Enabled is False. The second edit must
        ' see the True saved by the first, so the settings have to be read from the host again.
        Assert.Equal(host.Gets > 1, settings.Enabled)
        settings.Enabled = True
        settings.SortOrder = 3
        settings.CaptureSignatureInPurchasesOrders = True
        settings.TriggerTranCodes.Add(New StringValue With {.Value = "PO"})
        ' Only the second edit cancels, so Saves stays at 1 and the saved XML holds the first
        ' edit.
        e.Cancel = host.Gets > 1
      End Sub
    host.Plugin.EditSettings()
    Assert.Equal(1, host.Saves)
    host.Plugin.EditSettings()
    Assert.Equal(1, host.Saves)

    Dim edited As New TestHost(clsPluginSettings.DeserializeFromXML(host.Saved))
    Assert.True(edited.Plugin.Enabled)
    Assert.Equal(3, edited.Plugin.SortOrder)
    Assert.True(edited.Plugin.UsePlugin(IBS_DAL.enumLedger.Purchases, IBS_DAL.enumSubLedger.Orders))
    ' The stored code is PO, so the match must ignore case.
    Assert.True(edited.Plugin.CaptureSignature("po"))
  End Sub
End Class

Public Class TriggerTests
  <Fact>
  Public Sub UsePluginGivesTheFlagOfEachLedgerPair()
    Dim host As New TestHost(New clsPluginSettings With {.CaptureSignatureInSalesOrders = True, .CaptureSignatureInPurchasesDeliveries = True})
    Dim used As New List(Of String)
    ' The value 9 is in neither enum; the test expects False for it rather than an exception.
    For Each ledger As IBS_DAL.enumLedger In {IBS_DAL.enumLedger.Sales, IBS_DAL.enumLedger.Purchases, CType(9, IBS_DAL.enumLedger)}
      For Each subLedger As IBS_DAL.enumSubLedger In {IBS_DAL.enumSubLedger.Transactions, IBS_DAL.enumSubLedger.Delivery, IBS_DAL.enumSubLedger.Orders, CType(9, IBS_DAL.enumSubLedger)}
        If host.Plugin.UsePlugin(ledger, subLedger) Then used.Add($"{ledger} {subLedger}")
      Next
    Next
    ' Each ledger pair maps to its own flag: only the two set ones turn on, and they appear in
    ' loop order.
    Assert.Equal({"Sales Orders", "Purchases Delivery"}, used)
  End Sub

  <Fact>
  Public Sub CaptureSignatureMatchesTriggerCodes()
    Dim settings As New clsPluginSettings
    settings.TriggerTranCodes.AddRange({New StringValue With {.Value = "SO"}, New StringValue With {.Value = " inv "}})
    Dim plugin As PI = New TestHost(settings).Plugin
    ' Codes must match after trimming both sides and ignoring case; SOX checks that a whole code
    ' must match, not just a prefix.
    Assert.True(plugin.CaptureSignature(" so "))
    Assert.True(plugin.CaptureSignature("INV"))
    Assert.False(plugin.CaptureSignature("SOX"))
    ' Default settings hold no codes, so nothing triggers.
    Assert.False(New TestHost().Plugin.CaptureSignature("SO"))
  End Sub
End Class
