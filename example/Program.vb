Imports System.ComponentModel

''' <summary>
''' An example host: it loads the plug-in and does the host's part, keeping each setting's XML in a
''' file in the working directory, so that every job of the plug-in can be started from here.
''' </summary>
Module Program
  ''' <summary>
  ''' One instance serves the whole run, so its settings events are wired once, at the start of
  ''' Main.
  ''' </summary>
  Private ReadOnly Plugin As New J2_Wacom_eSignature_PI.PI
  Private Const Usage As String = "Usage: Host about | use LEDGER SUBLEDGER | trigger TRANCODE | edit | sign"

  Function Main(args As String()) As Integer
    ' Handlers go on before any command runs: the tests expect reading a setting to throw when
    ' SettingsAction has no handler, and about reads SortOrder and Enabled.
    AddHandler Plugin.SettingsAction, AddressOf OnSettingsAction
    AddHandler Plugin.PropertyGridSettings, AddressOf OnPropertyGridSettings
    ' Only ArgumentException is turned into the usage text; any other error from the plug-in ends
    ' the run unhandled.
    Try
      ' The command and its count of arguments, so that a missing argument gives the usage.
      Select Case If(args.Length > 0, args(0), "") & "/" & args.Length
        Case "about/1"
          Console.WriteLine($"Name: {CType(Plugin, IIBSPI).Name}")
          Console.WriteLine($"Full name: {Plugin.AboutFullName}")
          Console.WriteLine($"Description: {Plugin.AboutDescription}")
          Console.WriteLine($"Author: {Plugin.AboutAuthor}")
          Console.WriteLine($"Copyright: {Plugin.AboutCopyright}")
          Console.WriteLine($"UID: {Plugin.UID}")
          Console.WriteLine($"Version: {Plugin.AboutVersion}")
          Console.WriteLine($"Date: {Plugin.AboutDate}")
          Console.WriteLine($"DLL file: {Plugin.DLLFile}")
          Console.WriteLine($"Tool tip: {Plugin.ToolTipText}")
          Console.WriteLine($"Logo: {Plugin.Logo.Size}")
          Console.WriteLine($"Sort order: {Plugin.SortOrder}")
          Console.WriteLine($"Enabled: {Plugin.Enabled}")
        ' For example, "use Sales Orders" gives "use/3", while "about extra" gives "about/2" and
        ' falls through to the usage.
        Case "use/3"
          ' Enum.Parse matches names case-sensitively here and throws ArgumentException for an
          ' unknown one. A digit string such as 9 parses to a value that no enum member has, and
          ' the tests expect UsePlugin to answer False for it.
          Console.WriteLine(Plugin.UsePlugin([Enum].Parse(GetType(IBS_DAL.enumLedger), args(1)), [Enum].Parse(GetType(IBS_DAL.enumSubLedger), args(2))))
        Case "trigger/2"
          Console.WriteLine(Plugin.CaptureSignature(args(1)))
        Case "edit/1"
          Plugin.EditSettings()
        Case "sign/1"
          Dim data As clsESignatureData = Plugin.GetESignature
          If data Is Nothing Then
            Console.WriteLine("No signature was returned.")
          Else
            Console.WriteLine($"Signatory: {data.Name}; canvas size: {data.CanvasSize}")
            ' The image goes to signature.png in the working directory, replacing any earlier
            ' file.
            data.ESignatureImage.Save("signature.png", Imaging.ImageFormat.Png)
          End If
        Case Else
          Console.WriteLine(Usage)
          Return 1
      End Select
    Catch ex As ArgumentException
      ' A ledger or sub-ledger that isn't one of the enums' names.
      Console.WriteLine(ex.Message & vbCrLf & Usage)
      Return 1
    End Try
    Return 0
  End Function

  Private Sub OnSettingsAction(sender As Object, e As PluginSettingsEventArgs)
    ' Each setting maps to its own file, such as General.xml for the setting name the tests check.
    Dim file As String = e.SettingName & ".xml"
    If e.SettingAction = PluginSettingsEventArgs.enumSettingAction.Get Then
      ' A file that was never written gives an empty string, which
      ' clsPluginSettings.DeserializeFromXML reads as default settings.
      e.SettingValue = If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    Else
      IO.File.WriteAllText(file, e.SettingValue)
    End If
  End Sub

  Private Sub OnPropertyGridSettings(sender As Object, e As CancelEventArgs)
    Using dialog As New Form With {.Text = "Settings", .Size = New Size(420, 480), .StartPosition = FormStartPosition.CenterScreen}
      Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
      Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
      ' The grid comes first in the collection, so it is docked last and fills whatever the two
      ' bottom-docked buttons leave, with Cancel lowest. The grid edits sender itself, which the
      ' tests treat as the settings object.
      dialog.Controls.AddRange({New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = sender}, ok, cancel})
      dialog.AcceptButton = ok
      dialog.CancelButton = cancel
      ' Only OK clears Cancel; closing the dialog any other way leaves Cancel as it was when the
      ' event was raised.
      If dialog.ShowDialog = DialogResult.OK Then e.Cancel = False
    End Using
  End Sub
End Module
