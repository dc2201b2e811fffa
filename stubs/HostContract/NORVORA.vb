' Stand-in for the host's UI library: its base form, its buttons, labels and text boxes, its
' dialogues and errors, and the extension methods that its plug-ins call.
Imports System.Runtime.CompilerServices

Namespace NORVORA
  <Flags>
  Public Enum UserLevelFlag
    None = 0
  End Enum

  Public Class myBaseForm
    Inherits Form
    Public Enum enumFormSecurityLevel
      BE_CAREFUL
    End Enum
    Public Property SecurityLevel As enumFormSecurityLevel
    Public Property UserLevel As UserLevelFlag
  End Class

  ''' <summary>A button that shows one of the library's images; the images are blank placeholders.</summary>
  Public Class myPictureButton
    Inherits Button
    Public Property ImageResource As J2Resources.enumImages
    Public Property OnlyNonTransparentAreasAreClickable As Boolean
    Public Property ShadowSize As Size
    Public Property ImageResourceSize As Size
      Get
        Return Image.Size
      End Get
      Set(value As Size)
        Image = New Bitmap(value.Width, value.Height)
      End Set
    End Property
  End Class

  Public Class myCommonButton
    Inherits Button
    Public Enum enumCommonButtons
      btnOK
      btnCancel
    End Enum
    Private _CommonButtonText As enumCommonButtons
    Public Property CommonButtonText As enumCommonButtons
      Get
        Return _CommonButtonText
      End Get
      Set(value As enumCommonButtons)
        _CommonButtonText = value
        Text = value.ToString.Substring(3)
      End Set
    End Property
  End Class

  Public Class myLabel
    Inherits Label
  End Class

  Public Class myTextBox
    Inherits TextBox
    Public Property CueString As String
  End Class

  Public Module StringExtensions
    <Extension>
    Public Function IsNullOrEmpty(value As String) As Boolean
      Return String.IsNullOrEmpty(value)
    End Function
  End Module

  Public Module ImageExtensions
    ''' <summary>Crops to the smallest rectangle that holds every pixel that is not fully transparent.</summary>
    <Extension>
    Public Function CropTransparentEdges(img As Image) As Image
      Using bmp As New Bitmap(img)
        Dim left As Integer = bmp.Width, top As Integer = bmp.Height, right As Integer = -1, bottom As Integer = -1
        For y As Integer = 0 To bmp.Height - 1
          For x As Integer = 0 To bmp.Width - 1
            If bmp.GetPixel(x, y).A > 0 Then
              left = Math.Min(left, x) : right = Math.Max(right, x)
              top = Math.Min(top, y) : bottom = Math.Max(bottom, y)
            End If
          Next
        Next
        If right < 0 Then Return img
        Return bmp.Clone(Rectangle.FromLTRB(left, top, right + 1, bottom + 1), bmp.PixelFormat)
      End Using
    End Function
  End Module

  Public Module AssemblyExtensions
    <Extension>
    Public Function LastWriteTime(asm As Reflection.Assembly) As Date
      Return IO.File.GetLastWriteTime(asm.Location)
    End Function

    <Extension>
    Public Function AssemblyVersion(asm As Reflection.Assembly) As Version
      Return asm.GetName.Version
    End Function
  End Module
End Namespace

Namespace NORVORA.J2Errors
  ''' <summary>An error whose message is meant for the user.</summary>
  Public Class myAppException
    Inherits Exception
    Public Sub New(message As String)
      MyBase.New(message)
    End Sub
  End Class
End Namespace

Namespace NORVORA.J2Dialogue
  Public Module modDialogues
    Public Enum DialogueIcon
      [Error] = MessageBoxIcon.Error
    End Enum

    Public Sub ErrorMsg(Message As String, Title As String, Owner As IWin32Window, Icon As DialogueIcon)
      MessageBox.Show(Owner, Message, Title, MessageBoxButtons.OK, CType(Icon, MessageBoxIcon))
    End Sub
  End Module
End Namespace

Namespace NORVORA.J2Resources
  Public Enum enumImages
    imgSign
  End Enum
End Namespace
