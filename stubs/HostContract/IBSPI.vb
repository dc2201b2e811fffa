' Stand-in for the host accounting program's e-signature plug-in contract and its ledger types.
Namespace IBSPI
  Public Interface IIBSPI
    Function UsePlugin(Ledger As IBS_DAL.enumLedger, SubLedger As IBS_DAL.enumSubLedger) As Boolean
    ReadOnly Property Name As String
  End Interface

  Public Interface iESignature
    Function GetESignature() As clsESignatureData
    Function CaptureSignature(TranCode As String) As Boolean
  End Interface

  Public Class clsESignatureData
    Public Property ESignatureImage As Image
    Public Property CanvasSize As Size
    Public Property Name As String
  End Class
End Namespace

Namespace IBS_DAL
  Public Enum enumLedger
    Sales
    Purchases
  End Enum

  Public Enum enumSubLedger
    Transactions
    Delivery
    Orders
  End Enum
End Namespace
