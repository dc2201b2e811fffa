Namespace My.Resources
  ''' <summary>
  ''' The plug-in's resources, read from Resources.resx.
  ''' </summary>
  Friend Module Resources
    Private resourceMan As Global.System.Resources.ResourceManager

    Friend ReadOnly Property ResourceManager As Global.System.Resources.ResourceManager
      Get
        If resourceMan Is Nothing Then
          resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
        End If
        Return resourceMan
      End Get
    End Property

    Friend ReadOnly Property J2_Wacom_eSignature As Global.System.Drawing.Bitmap
      Get
        Return CType(ResourceManager.GetObject("J2_Wacom_eSignature"), Global.System.Drawing.Bitmap)
      End Get
    End Property
  End Module
End Namespace
