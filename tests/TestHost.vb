<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Does the host's part for a test: keeps the "General" setting's XML and counts the reads.
''' </summary>
Friend Class TestHost
  Public ReadOnly Plugin As New PI
  Public Saved As String
  Public Saves As Integer
  Public Gets As Integer

  Public Sub New(Optional settings As clsPluginSettings = Nothing)
    Saved = If(settings Is Nothing, "", settings.SerializeToXML)
    AddHandler Plugin.SettingsAction, AddressOf OnSettingsAction
  End Sub

  Private Sub OnSettingsAction(sender As Object, e As PluginSettingsEventArgs)
    Assert.Equal("General", e.SettingName)
    If e.SettingAction = PluginSettingsEventArgs.enumSettingAction.Get Then
      Gets += 1
      e.SettingValue = Saved
    Else
      Saves += 1
      Saved = e.SettingValue
    End If
  End Sub
End Class

''' <summary>
''' Runs a modal dialog while a timer does one step on the foremost open form at each tick. A step
''' that fails, or a form left open after the last step, closes every open form and fails the test.
''' </summary>
Friend Module Dialogs
  Public Function Drive(Of T)(show As Func(Of T), ParamArray steps As Action(Of Form)()) As T
    Dim queue As New Queue(Of Action(Of Form))(steps)
    Dim failure As Exception = Nothing
    Dim result As T
    Using timer As New Timer With {.Interval = 300}
      AddHandler timer.Tick,
        Sub()
          Dim forms As Form() = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).ToArray
          If forms.Length = 0 Then Return
          Dim foremost As Form = forms.Last
          If queue.Count = 0 Then
            failure = If(failure, New Exception($"'{foremost.Text}' was left open."))
            Array.ForEach(forms.Reverse.ToArray, Sub(f) f.Close())
            Return
          End If
          Dim [step] As Action(Of Form) = queue.Dequeue
          ' The step runs after the tick, so that a message box it opens doesn't stop the timer.
          foremost.BeginInvoke(
            Sub()
              Try
                [step](foremost)
              Catch ex As Exception
                failure = ex
                queue.Clear()
              End Try
            End Sub)
        End Sub
      timer.Start()
      result = show()
    End Using
    If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    Assert.Empty(queue)
    Return result
  End Function

  Public Function Find(Of TControl As Control)(f As Form, name As String) As TControl
    Return CType(f.Controls.Find(name, True).Single, TControl)
  End Function

  ''' <summary>The text of a message box as Mono shows it.</summary>
  Public Function MessageText(f As Form) As String
    Return CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
  End Function
End Module
