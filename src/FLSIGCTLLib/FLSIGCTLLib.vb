Option Explicit On
Option Infer Off
Option Strict On

Namespace FLSIGCTLLib
  ''' <summary>
  ''' The signature control that a capture fills. Its COM IID can't be had here, so it is declared as
  ''' a plain interface.
  ''' </summary>
  Public Interface ISigCtl2
    Property Licence As String
    ReadOnly Property Signature As SigObj
  End Interface

  ''' <summary>
  ''' A captured signature. RenderBitmap gives the rendered image in the form that Flags ask for,
  ''' such as a Base64 string.
  ''' </summary>
  Public Interface SigObj
    Function RenderBitmap(OutputFilename As String, DimensionX As Integer, DimensionY As Integer, MimeType As String, InkWidth As Single, InkColor As UInteger, BackgroundColor As UInteger, PaddingX As Single, PaddingY As Single, Flags As RBFlags) As Object
  End Interface
End Namespace
