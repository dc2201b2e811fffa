' Declares COM types for dynamic signature capture: a result code enumeration and
' IDynamicCapture3, whose Capture call takes a signature control plus optional who, why, what and
' key values and returns one of those codes.
Option Explicit On
Option Infer Off
Option Strict On

Imports System
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Imports FLSIGCTLLib

Namespace FlSigCaptLib
  ''' <summary>
  ''' Values group as 0–1 for normal ends, 100–103 for failures, 104–106 for navigation and 200 for
  ''' abort.
  ''' </summary>
  <TypeIdentifier("a3a5c7d3-0d07-40f6-905f-b0c501538cb6", "FlSigCaptLib.DynamicCaptureResult")>
  Public Enum DynamicCaptureResult
    DynCaptOK = 0
    DynCaptCancel = 1
    DynCaptPadError = 100
    DynCaptError = 101
    DynCaptIntegrityKeyInvalid = 102
    DynCaptNotLicensed = 103
    DynCaptPrevious = 104
    DynCaptNext = 105
    DynCaptPreview = 106
    DynCaptAbort = 200
  End Enum

  ''' <summary>
  ''' The base of IDynamicCapture3. Its COM IID can't be had here, so it is declared as a plain
  ''' interface.
  ''' </summary>
  Public Interface IDynamicCapture2
  End Interface

  <ComImport()>
  <Guid("048EF18C-9066-4516-BCCA-C7057B73BEDE")>
  <TypeIdentifier>
  Public Interface IDynamicCapture3
    Inherits IDynamicCapture2

    ''' <summary>
    ''' Called through DispId 1; each optional Object goes to COM as a VARIANT.
    ''' </summary>
    <MethodImpl(MethodImplOptions.InternalCall)>
    <DispId(1)>
    Shadows Function Capture(<[In]> <MarshalAs(UnmanagedType.Interface)> SigCtl As ISigCtl2, <[In], [Optional]> <MarshalAs(UnmanagedType.Struct)> Who As Object, <[In], [Optional]> <MarshalAs(UnmanagedType.Struct)> Why As Object, <[In], [Optional]> <MarshalAs(UnmanagedType.Struct)> What As Object, <[In], [Optional]> <MarshalAs(UnmanagedType.Struct)> Key As Object) As DynamicCaptureResult
  End Interface
End Namespace
