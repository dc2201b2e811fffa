Namespace J2_Wacom_eSignature_PI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCaptureSignature
    Inherits NORVORA.myBaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCaptureSignature = New NORVORA.myPictureButton()
        Me.sigImage = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New NORVORA.myCommonButton()
        Me.btnDone = New NORVORA.myCommonButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSignatory = New NORVORA.myLabel()
        Me.txtSignatory = New NORVORA.myTextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.sigImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnCaptureSignature, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sigImage, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(803, 450)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnCaptureSignature
        '
        Me.btnCaptureSignature.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.btnCaptureSignature.AutoSize = True
        Me.btnCaptureSignature.ImageResource = J2Resources.enumImages.imgSign
        Me.btnCaptureSignature.ImageResourceSize = New System.Drawing.Size(32, 32)
        Me.btnCaptureSignature.Location = New System.Drawing.Point(764, 374)
        Me.btnCaptureSignature.Name = "btnCaptureSignature"
        Me.btnCaptureSignature.OnlyNonTransparentAreasAreClickable = False
        Me.btnCaptureSignature.ShadowSize = New System.Drawing.Size(2, 2)
        Me.btnCaptureSignature.Size = New System.Drawing.Size(36, 36)
        Me.btnCaptureSignature.TabIndex = 4
        '
        'sigImage
        '
        Me.sigImage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TableLayoutPanel1.SetColumnSpan(Me.sigImage, 2)
        Me.sigImage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sigImage.Location = New System.Drawing.Point(3, 3)
        Me.sigImage.Name = "sigImage"
        Me.sigImage.Size = New System.Drawing.Size(797, 365)
        Me.sigImage.TabIndex = 2
        Me.sigImage.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnDone, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 416)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(797, 31)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.CommonButtonText = NORVORA.myCommonButton.enumCommonButtons.btnCancel
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(719, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDone
        '
        Me.btnDone.CommonButtonText = NORVORA.myCommonButton.enumCommonButtons.btnOK
        Me.btnDone.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDone.Location = New System.Drawing.Point(638, 3)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(75, 25)
        Me.btnDone.TabIndex = 0
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblSignatory, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtSignatory, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 374)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(755, 36)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'lblSignatory
        '
        Me.lblSignatory.AutoSize = True
        Me.lblSignatory.Location = New System.Drawing.Point(3, 0)
        Me.lblSignatory.Name = "lblSignatory"
        Me.lblSignatory.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lblSignatory.Size = New System.Drawing.Size(51, 19)
        Me.lblSignatory.TabIndex = 0
        Me.lblSignatory.Text = "Signatory"
        '
        'txtSignatory
        '
        Me.txtSignatory.CueString = "Signatory Name"
        Me.txtSignatory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSignatory.Location = New System.Drawing.Point(60, 3)
        Me.txtSignatory.Name = "txtSignatory"
        Me.txtSignatory.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtSignatory.Size = New System.Drawing.Size(692, 20)
        Me.txtSignatory.TabIndex = 1
        '
        'frmCaptureSignature
        '
        Me.AcceptButton = Me.btnDone
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(803, 450)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCaptureSignature"
        Me.SecurityLevel = NORVORA.myBaseForm.enumFormSecurityLevel.BE_CAREFUL
        Me.Text = "Wacom eSigniture"
        Me.UserLevel = CType(15, NORVORA.UserLevelFlag)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.sigImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As NORVORA.myCommonButton
    Friend WithEvents btnDone As NORVORA.myCommonButton
    Friend WithEvents TableLayoutPanel4 As Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSignatory As NORVORA.myLabel
    Friend WithEvents txtSignatory As NORVORA.myTextBox
    Friend WithEvents sigImage As Windows.Forms.PictureBox
    Friend WithEvents btnCaptureSignature As NORVORA.myPictureButton
End Class
End Namespace
