' Stand-in for the Wacom signature pad and its SDK's COM classes: there is no pad and no COM here.
' It holds no licence, so Capture refuses every call as not licensed and no signature is captured.
Namespace FLSIGCTLLib
  Public Class SigCtl
    Implements ISigCtl2
    Public Property Licence As String Implements ISigCtl2.Licence
    Public ReadOnly Property Signature As SigObj Implements ISigCtl2.Signature
  End Class
End Namespace

Namespace FlSigCaptLib
  Public Class DynamicCapture
    Implements IDynamicCapture3
    Public Function Capture(SigCtl As FLSIGCTLLib.ISigCtl2, Who As Object, Why As Object, What As Object, Key As Object) As DynamicCaptureResult Implements IDynamicCapture3.Capture
      Return DynamicCaptureResult.DynCaptNotLicensed
    End Function
  End Class
End Namespace
