<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditMaterial
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditMaterial))
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblImageCount = New System.Windows.Forms.Label
        Me.btnRightArrow = New System.Windows.Forms.Button
        Me.btnLeftArrow = New System.Windows.Forms.Button
        Me.PictureBox_MaterialImages = New System.Windows.Forms.PictureBox
        Me.txtMaterialResistivity = New System.Windows.Forms.TextBox
        Me.lblMaterialResistivity = New System.Windows.Forms.Label
        Me.txtMaterialName = New System.Windows.Forms.TextBox
        Me.lblMaterialName = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(136, 305)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblImageCount)
        Me.GroupBox1.Controls.Add(Me.btnRightArrow)
        Me.GroupBox1.Controls.Add(Me.btnLeftArrow)
        Me.GroupBox1.Controls.Add(Me.PictureBox_MaterialImages)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 233)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Assign Material Image"
        '
        'lblImageCount
        '
        Me.lblImageCount.BackColor = System.Drawing.SystemColors.Control
        Me.lblImageCount.Location = New System.Drawing.Point(112, 199)
        Me.lblImageCount.Name = "lblImageCount"
        Me.lblImageCount.Size = New System.Drawing.Size(62, 23)
        Me.lblImageCount.TabIndex = 3
        Me.lblImageCount.Text = "x / x"
        Me.lblImageCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRightArrow
        '
        Me.btnRightArrow.Image = CType(resources.GetObject("btnRightArrow.Image"), System.Drawing.Image)
        Me.btnRightArrow.Location = New System.Drawing.Point(192, 199)
        Me.btnRightArrow.Name = "btnRightArrow"
        Me.btnRightArrow.Size = New System.Drawing.Size(75, 23)
        Me.btnRightArrow.TabIndex = 5
        Me.btnRightArrow.UseVisualStyleBackColor = True
        '
        'btnLeftArrow
        '
        Me.btnLeftArrow.Image = CType(resources.GetObject("btnLeftArrow.Image"), System.Drawing.Image)
        Me.btnLeftArrow.Location = New System.Drawing.Point(17, 199)
        Me.btnLeftArrow.Name = "btnLeftArrow"
        Me.btnLeftArrow.Size = New System.Drawing.Size(75, 23)
        Me.btnLeftArrow.TabIndex = 4
        Me.btnLeftArrow.UseVisualStyleBackColor = True
        '
        'PictureBox_MaterialImages
        '
        Me.PictureBox_MaterialImages.BackColor = System.Drawing.Color.Lavender
        Me.PictureBox_MaterialImages.Location = New System.Drawing.Point(17, 19)
        Me.PictureBox_MaterialImages.Name = "PictureBox_MaterialImages"
        Me.PictureBox_MaterialImages.Size = New System.Drawing.Size(250, 174)
        Me.PictureBox_MaterialImages.TabIndex = 0
        Me.PictureBox_MaterialImages.TabStop = False
        '
        'txtMaterialResistivity
        '
        Me.txtMaterialResistivity.Location = New System.Drawing.Point(135, 38)
        Me.txtMaterialResistivity.Name = "txtMaterialResistivity"
        Me.txtMaterialResistivity.Size = New System.Drawing.Size(158, 20)
        Me.txtMaterialResistivity.TabIndex = 11
        '
        'lblMaterialResistivity
        '
        Me.lblMaterialResistivity.Location = New System.Drawing.Point(8, 36)
        Me.lblMaterialResistivity.Name = "lblMaterialResistivity"
        Me.lblMaterialResistivity.Size = New System.Drawing.Size(100, 23)
        Me.lblMaterialResistivity.TabIndex = 8
        Me.lblMaterialResistivity.Text = "Material Resistivity"
        Me.lblMaterialResistivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaterialName
        '
        Me.txtMaterialName.Location = New System.Drawing.Point(135, 12)
        Me.txtMaterialName.Name = "txtMaterialName"
        Me.txtMaterialName.Size = New System.Drawing.Size(158, 20)
        Me.txtMaterialName.TabIndex = 10
        '
        'lblMaterialName
        '
        Me.lblMaterialName.Location = New System.Drawing.Point(8, 10)
        Me.lblMaterialName.Name = "lblMaterialName"
        Me.lblMaterialName.Size = New System.Drawing.Size(100, 23)
        Me.lblMaterialName.TabIndex = 9
        Me.lblMaterialName.Text = "Material Name"
        Me.lblMaterialName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(219, 305)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmEditMaterial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(305, 335)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtMaterialResistivity)
        Me.Controls.Add(Me.lblMaterialResistivity)
        Me.Controls.Add(Me.txtMaterialName)
        Me.Controls.Add(Me.lblMaterialName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEditMaterial"
        Me.Text = "Edit Material Resistivity"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox_MaterialImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblImageCount As System.Windows.Forms.Label
    Friend WithEvents btnRightArrow As System.Windows.Forms.Button
    Friend WithEvents btnLeftArrow As System.Windows.Forms.Button
    Friend WithEvents PictureBox_MaterialImages As System.Windows.Forms.PictureBox
    Friend WithEvents txtMaterialResistivity As System.Windows.Forms.TextBox
    Friend WithEvents lblMaterialResistivity As System.Windows.Forms.Label
    Friend WithEvents txtMaterialName As System.Windows.Forms.TextBox
    Friend WithEvents lblMaterialName As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
