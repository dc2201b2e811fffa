Imports System.IO
Imports System.Xml.Serialization

Namespace J2_Wacom_eSignature_PI
''' <summary>
''' The plug-in's settings, kept by the host as XML under the setting name "General".
''' </summary>
Public Class clsPluginSettings
  Public Property CaptureSignatureInSalesTransactions As Boolean
  Public Property CaptureSignatureInSalesDeliveries As Boolean
  Public Property CaptureSignatureInSalesOrders As Boolean
  Public Property CaptureSignatureInPurchasesTransactions As Boolean
  Public Property CaptureSignatureInPurchasesDeliveries As Boolean
  Public Property CaptureSignatureInPurchasesOrders As Boolean
  ''' <summary>
  ''' The transaction codes that need a signature.
  ''' </summary>
  Public Property TriggerTranCodes As New List(Of StringValue)
  Public Property SortOrder As Byte
  Public Property Enabled As Boolean

  Private Shared ReadOnly Serializer As New XmlSerializer(GetType(clsPluginSettings))

  ''' <summary>
  ''' An empty string, as the host hands for settings never saved, gives default settings.
  ''' </summary>
  Public Shared Function DeserializeFromXML(xml As String) As clsPluginSettings
    If xml = "" Then Return New clsPluginSettings
    Using r As New StringReader(xml)
      Return CType(Serializer.Deserialize(r), clsPluginSettings)
    End Using
  End Function

  Public Function SerializeToXML() As String
    Using w As New StringWriter
      Serializer.Serialize(w, Me)
      Return w.ToString
    End Using
  End Function
End Class

''' <summary>
''' A string in a class of its own, so that a PropertyGrid can edit a list of them.
''' </summary>
Public Class StringValue
  Public Property Value As String
End Class
End Namespace
