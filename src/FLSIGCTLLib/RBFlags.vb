' Defines rendering option bits for the signature control; each value is one distinct bit, so
' output form, color depth and layout options can be combined with Or.
Option Explicit On
Option Infer Off
Option Strict On

Imports System
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Imports FlSigCaptLib

Namespace FLSIGCTLLib
  <TypeIdentifier("b0452e4e-db2a-472d-91ea-9f77c9885a39", "FLSIGCTLLib.RBFlags")>
  Public Enum RBFlags
    RenderOutputBinary = &H800
    RenderOutputFilename = &H1000
    ''' <summary>
    ''' Declared out of bit order: its bit sits between RenderColorAntiAlias and RenderEncodeData.
    ''' </summary>
    RenderOutputPicture = &H200000
    RenderOutputBase64 = &H2000
    RenderBackgroundTransparent = &H10000
    RenderColor1BPP = &H20000
    RenderColor24BPP = &H40000
    RenderColor32BPP = &H80000
    RenderColorAntiAlias = &H100000
    RenderEncodeData = &H400000
    RenderWatermark = &H800000
    RenderClipped = &H1000000
    RenderRelative = &H2000000
  End Enum
End Namespace
