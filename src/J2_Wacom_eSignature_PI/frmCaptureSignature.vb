' Lets the user capture a handwritten signature from a signing pad and passes it to the caller
' through oESignatureData. The capture button checks for a signatory name, runs the pad's dynamic
' capture, renders the signature as a PNG, crops its transparent edges and shows it in sigImage.
' The done button then copies the displayed image, its size and the name into oESignatureData, so
' a capture must come before Done for any data to be set.
Imports FLSIGCTLLib
Imports FlSigCaptLib
Imports NORVORA
Imports NORVORA.StringExtensions
Imports NORVORA.J2Errors
Imports System.IO

Namespace J2_Wacom_eSignature_PI
Public Class frmCaptureSignature
    ''' <summary>
    ''' Stays Nothing until Done is clicked while an image is shown; an instance the caller set
    ''' beforehand is filled in rather than replaced.
    ''' </summary>
    Public Property oESignatureData As IBSPI.clsESignatureData = Nothing

    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        ' With no captured image, Done leaves the signature data unchanged.
        If sigImage.Image IsNot Nothing Then
            If oESignatureData Is Nothing Then
                oESignatureData = New IBSPI.clsESignatureData
            End If

            oESignatureData.ESignatureImage = sigImage.Image.CropTransparentEdges
            ' The size is taken from the cropped image, so it is the signature's trimmed bounding
            ' size.
            oESignatureData.CanvasSize = oESignatureData.ESignatureImage.Size
            oESignatureData.Name = txtSignatory.Text
        End If
    End Sub

    Private Sub btnCaptureSignature_Click(sender As Object, e As EventArgs) Handles btnCaptureSignature.Click
        Try
            If txtSignatory.Text.IsNullOrEmpty Then
                Throw New myAppException("Please enter a Signatory name.")
            End If

            Dim sigControl As SigCtl = New SigCtl
            Dim dynCapt As DynamicCapture = New DynamicCapture

            sigControl.Licence = "YOUR-SIGNATURE-SDK-LICENCE"
            ' Waits until the user signs, cancels or the pad fails; the result chooses which case
            ' below runs.
            Dim r As DynamicCaptureResult = dynCapt.Capture(sigControl, txtSignatory.Text, "Please sign ...", Nothing, Nothing)

            Select Case r
                Case DynamicCaptureResult.DynCaptOK
                    Dim signatureObj As SigObj = sigControl.Signature

                    Try
                        ' add the null key since it seems it triggers some assert fault in debug mode if the key is valid
                        Dim imageBytes As Byte() = System.Convert.FromBase64String(signatureObj.RenderBitmap(Nothing, 300, 225, "image/png", 0.5, 0, 16777215, 1.0, 1.0, RBFlags.RenderOutputBase64 Or RBFlags.RenderColor32BPP Or RBFlags.RenderEncodeData))
                        Dim decoded As Image = System.Drawing.Image.FromStream(New IO.MemoryStream(imageBytes))
                        ' The old image is kept so it is disposed only after the new one has
                        ' replaced it in the box.
                        Dim previous As Image = Me.sigImage.Image
                        Me.sigImage.Image = decoded.CropTransparentEdges
                        ' If cropping returned a new image, the uncropped one is freed; if it
                        ' returned the same object, that object is kept.
                        If Me.sigImage.Image IsNot decoded Then decoded.Dispose()
                        If previous IsNot Nothing Then previous.Dispose()

                    Catch ex As ArgumentException
                        Throw New myAppException("Argument error when rendering bitmap!")
                    End Try

                Case DynamicCaptureResult.DynCaptCancel
                    Throw New myAppException("Signature cancelled!")
                Case DynamicCaptureResult.DynCaptError
                    Throw New myAppException("No capture service available!")
                Case DynamicCaptureResult.DynCaptPadError
                    Throw New myAppException("Signing device error!")
                Case Else
                    Throw New myAppException($"Unexpected error! ({r.ToString})")
            End Select
        Catch ex As Exception
            ' Every failure, including the missing name and the non-OK capture results above, ends
            ' here as an error dialogue showing the exception message.
            NORVORA.J2Dialogue.modDialogues.ErrorMsg(ex.Message, "", Nothing, NORVORA.J2Dialogue.modDialogues.DialogueIcon.Error)
        End Try
    End Sub

    Private Sub sigImage_Click(sender As Object, e As EventArgs) Handles sigImage.Click

    End Sub
End Class
End Namespace
