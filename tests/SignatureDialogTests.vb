''' <summary>
''' Drives the dialog that GetESignature opens, finding its controls by name and clicking its
''' buttons one timed step at a time. Done, with a 100 x 80 picture holding a 20 x 10 opaque block,
''' must return just that block: canvas and image are both 20 x 10, the image's corner pixel is
''' opaque, and the dialog is disposed. Cancel must return Nothing. Capturing without a signatory
''' name, and then with one against the stub pad that refuses every capture, each opens a message
''' box that is read and closed as its own step. Done with no picture then returns Nothing.
''' </summary>
Public Class SignatureDialogTests
  ''' <summary>A 100 x 80 image, transparent but for a 20 x 10 block at (30, 40).</summary>
  Private Shared Function Signature() As Bitmap
    Dim bmp As New Bitmap(100, 80)
    Using g As Graphics = Graphics.FromImage(bmp)
      g.FillRectangle(Brushes.Black, 30, 40, 20, 10)
    End Using
    Return bmp
  End Function

  <Fact>
  Public Sub DoneReturnsTheCroppedSignature()
    Dim dialog As Form = Nothing
    Dim data As clsESignatureData = Drive(AddressOf New PI().GetESignature,
      Sub(f)
        dialog = f
        Find(Of PictureBox)(f, "sigImage").Image = Signature()
        Find(Of TextBox)(f, "txtSignatory").Text = "Jane Doe"
        Find(Of Button)(f, "btnDone").PerformClick()
      End Sub)
    Assert.Equal("Jane Doe", data.Name)
    Assert.Equal(New Size(20, 10), data.CanvasSize)
    Assert.Equal(New Size(20, 10), data.ESignatureImage.Size)
    Assert.Equal(255, CType(data.ESignatureImage, Bitmap).GetPixel(0, 0).A)
    Assert.True(dialog.IsDisposed)
  End Sub

  <Fact>
  Public Sub CancelReturnsNothing()
    Assert.Null(Drive(AddressOf New PI().GetESignature,
      Sub(f)
        Find(Of PictureBox)(f, "sigImage").Image = Signature()
        Find(Of Button)(f, "btnCancel").PerformClick()
      End Sub))
  End Sub

  <Fact>
  Public Sub CaptureNeedsANameAndALicence()
    Dim messages As New List(Of String)
    Dim readAndClose As Action(Of Form) = Sub(box)
                                            messages.Add(MessageText(box))
                                            box.Close()
                                          End Sub
    Assert.Null(Drive(AddressOf New PI().GetESignature,
      Sub(f) Find(Of Button)(f, "btnCaptureSignature").PerformClick(),
      readAndClose,
      Sub(f)
        Find(Of TextBox)(f, "txtSignatory").Text = "Jane Doe"
        Find(Of Button)(f, "btnCaptureSignature").PerformClick()
      End Sub,
      readAndClose,
      Sub(f) Find(Of Button)(f, "btnDone").PerformClick()))
    Assert.Equal({"Please enter a Signatory name.", "Unexpected error! (DynCaptNotLicensed)"}, messages)
  End Sub
End Class
