<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridMaterials
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridMaterials))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DataGridView_Materials = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip_Materials = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItem_AddNewMaterial = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_EditMaterial = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_DeleteMaterial = New System.Windows.Forms.ToolStripMenuItem
        Me.btnClose = New System.Windows.Forms.Button
        Me.Button_Add_Material = New System.Windows.Forms.Button
        Me.Button_Remove_Material = New System.Windows.Forms.Button
        Me.Button_Edit_Material = New System.Windows.Forms.Button
        Me.MaterialNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ResistivityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CMaterialCollectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.DataGridView_Materials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Materials.SuspendLayout()
        CType(Me.CMaterialCollectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView_Materials
        '
        Me.DataGridView_Materials.AllowUserToResizeColumns = False
        Me.DataGridView_Materials.AllowUserToResizeRows = False
        Me.DataGridView_Materials.AutoGenerateColumns = False
        Me.DataGridView_Materials.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.DataGridView_Materials.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Materials.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MaterialNameDataGridViewTextBoxColumn, Me.ResistivityDataGridViewTextBoxColumn})
        Me.DataGridView_Materials.ContextMenuStrip = Me.ContextMenuStrip_Materials
        Me.DataGridView_Materials.DataSource = Me.CMaterialCollectionBindingSource
        Me.DataGridView_Materials.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_Materials.Location = New System.Drawing.Point(2, 26)
        Me.DataGridView_Materials.MultiSelect = False
        Me.DataGridView_Materials.Name = "DataGridView_Materials"
        Me.DataGridView_Materials.RowHeadersWidth = 30
        Me.DataGridView_Materials.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_Materials.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_Materials.Size = New System.Drawing.Size(386, 226)
        Me.DataGridView_Materials.TabIndex = 0
        '
        'ContextMenuStrip_Materials
        '
        Me.ContextMenuStrip_Materials.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_AddNewMaterial, Me.MenuItem_EditMaterial, Me.MenuItem_DeleteMaterial})
        Me.ContextMenuStrip_Materials.Name = "MaterialsContextMenuStrip"
        Me.ContextMenuStrip_Materials.Size = New System.Drawing.Size(130, 70)
        '
        'MenuItem_AddNewMaterial
        '
        Me.MenuItem_AddNewMaterial.Name = "MenuItem_AddNewMaterial"
        Me.MenuItem_AddNewMaterial.Size = New System.Drawing.Size(129, 22)
        Me.MenuItem_AddNewMaterial.Text = "Add New..."
        '
        'MenuItem_EditMaterial
        '
        Me.MenuItem_EditMaterial.Name = "MenuItem_EditMaterial"
        Me.MenuItem_EditMaterial.Size = New System.Drawing.Size(129, 22)
        Me.MenuItem_EditMaterial.Text = "Edit..."
        '
        'MenuItem_DeleteMaterial
        '
        Me.MenuItem_DeleteMaterial.Name = "MenuItem_DeleteMaterial"
        Me.MenuItem_DeleteMaterial.Size = New System.Drawing.Size(129, 22)
        Me.MenuItem_DeleteMaterial.Text = "Delete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(311, 258)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Button_Add_Material
        '
        Me.Button_Add_Material.BackgroundImage = CType(resources.GetObject("Button_Add_Material.BackgroundImage"), System.Drawing.Image)
        Me.Button_Add_Material.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button_Add_Material.Location = New System.Drawing.Point(2, 2)
        Me.Button_Add_Material.Name = "Button_Add_Material"
        Me.Button_Add_Material.Size = New System.Drawing.Size(20, 20)
        Me.Button_Add_Material.TabIndex = 3
        Me.Button_Add_Material.UseVisualStyleBackColor = True
        '
        'Button_Remove_Material
        '
        Me.Button_Remove_Material.BackgroundImage = CType(resources.GetObject("Button_Remove_Material.BackgroundImage"), System.Drawing.Image)
        Me.Button_Remove_Material.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button_Remove_Material.Location = New System.Drawing.Point(24, 2)
        Me.Button_Remove_Material.Name = "Button_Remove_Material"
        Me.Button_Remove_Material.Size = New System.Drawing.Size(20, 20)
        Me.Button_Remove_Material.TabIndex = 4
        Me.Button_Remove_Material.UseVisualStyleBackColor = True
        '
        'Button_Edit_Material
        '
        Me.Button_Edit_Material.BackgroundImage = CType(resources.GetObject("Button_Edit_Material.BackgroundImage"), System.Drawing.Image)
        Me.Button_Edit_Material.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button_Edit_Material.Location = New System.Drawing.Point(46, 2)
        Me.Button_Edit_Material.Name = "Button_Edit_Material"
        Me.Button_Edit_Material.Size = New System.Drawing.Size(20, 20)
        Me.Button_Edit_Material.TabIndex = 5
        Me.Button_Edit_Material.UseVisualStyleBackColor = True
        '
        'MaterialNameDataGridViewTextBoxColumn
        '
        Me.MaterialNameDataGridViewTextBoxColumn.DataPropertyName = "MaterialName"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.MaterialNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.MaterialNameDataGridViewTextBoxColumn.HeaderText = "MaterialName"
        Me.MaterialNameDataGridViewTextBoxColumn.MinimumWidth = 50
        Me.MaterialNameDataGridViewTextBoxColumn.Name = "MaterialNameDataGridViewTextBoxColumn"
        Me.MaterialNameDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MaterialNameDataGridViewTextBoxColumn.Width = 200
        '
        'ResistivityDataGridViewTextBoxColumn
        '
        Me.ResistivityDataGridViewTextBoxColumn.DataPropertyName = "Resistivity"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ResistivityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.ResistivityDataGridViewTextBoxColumn.HeaderText = "Resistivity"
        Me.ResistivityDataGridViewTextBoxColumn.MinimumWidth = 50
        Me.ResistivityDataGridViewTextBoxColumn.Name = "ResistivityDataGridViewTextBoxColumn"
        Me.ResistivityDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ResistivityDataGridViewTextBoxColumn.Width = 130
        '
        'CMaterialCollectionBindingSource
        '
        Me.CMaterialCollectionBindingSource.DataSource = GetType(TRCEngine.CMaterial_Collection)
        '
        'frmGridMaterials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 289)
        Me.Controls.Add(Me.Button_Edit_Material)
        Me.Controls.Add(Me.Button_Remove_Material)
        Me.Controls.Add(Me.Button_Add_Material)
        Me.Controls.Add(Me.DataGridView_Materials)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGridMaterials"
        Me.Text = "Materials and Resistivity Values"
        CType(Me.DataGridView_Materials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Materials.ResumeLayout(False)
        CType(Me.CMaterialCollectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_Materials As System.Windows.Forms.DataGridView
    Friend WithEvents CMaterialCollectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContextMenuStrip_Materials As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuItem_AddNewMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_EditMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_DeleteMaterial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents MaterialNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResistivityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_Add_Material As System.Windows.Forms.Button
    Friend WithEvents Button_Remove_Material As System.Windows.Forms.Button
    Friend WithEvents Button_Edit_Material As System.Windows.Forms.Button
End Class
