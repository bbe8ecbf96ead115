Imports TRCEngine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBox_Materials_Resistivity = New System.Windows.Forms.ComboBox
        Me.GroupBox_Material = New System.Windows.Forms.GroupBox
        Me.lblResistivity = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_EditMaterials = New System.Windows.Forms.ToolStripMenuItem
        Me.NumberAccuracyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_1_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_2_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_3_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_4_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_5_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_6_DecimalPlaces = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry_Global = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ParameterEntry_Local = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_ApplicationNote = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_About = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox_Units = New System.Windows.Forms.GroupBox
        Me.RadioButton_Unit_Millimetre = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Micron = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Inch = New System.Windows.Forms.RadioButton
        Me.RadioButton_Unit_Thou = New System.Windows.Forms.RadioButton
        Me.GroupBox_Track_Dimensions = New System.Windows.Forms.GroupBox
        Me.TrackBar_LineLength = New System.Windows.Forms.TrackBar
        Me.TrackBar_TraceThickness = New System.Windows.Forms.TrackBar
        Me.TrackBar_UpperTraceWidth = New System.Windows.Forms.TrackBar
        Me.TrackBar_LowerTraceWidth = New System.Windows.Forms.TrackBar
        Me.txtLength = New System.Windows.Forms.TextBox
        Me.txtT1 = New System.Windows.Forms.TextBox
        Me.txtW2 = New System.Windows.Forms.TextBox
        Me.txtW1 = New System.Windows.Forms.TextBox
        Me.lblL = New System.Windows.Forms.Label
        Me.lblLength = New System.Windows.Forms.Label
        Me.lblT1 = New System.Windows.Forms.Label
        Me.lblThickness = New System.Windows.Forms.Label
        Me.lblW2 = New System.Windows.Forms.Label
        Me.lblWidth2 = New System.Windows.Forms.Label
        Me.lblW1 = New System.Windows.Forms.Label
        Me.lblWidth1 = New System.Windows.Forms.Label
        Me.GroupBox_DC_Resistance = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtResistanceResult = New System.Windows.Forms.TextBox
        Me.GroupBox_Voltage_Drop = New System.Windows.Forms.GroupBox
        Me.lblVoltageDrop = New System.Windows.Forms.Label
        Me.lblCurrent = New System.Windows.Forms.Label
        Me.txtVoltageDrop = New System.Windows.Forms.TextBox
        Me.txtCurrent = New System.Windows.Forms.TextBox
        Me.MenuItem_Debug_DisplayApplicationDataPath = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Material.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_Units.SuspendLayout()
        Me.GroupBox_Track_Dimensions.SuspendLayout()
        CType(Me.TrackBar_LineLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_TraceThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_UpperTraceWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_LowerTraceWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_DC_Resistance.SuspendLayout()
        Me.GroupBox_Voltage_Drop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.OliveDrab
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(6, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 250)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ComboBox_Materials_Resistivity
        '
        Me.ComboBox_Materials_Resistivity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Materials_Resistivity.FormattingEnabled = True
        Me.ComboBox_Materials_Resistivity.Location = New System.Drawing.Point(10, 17)
        Me.ComboBox_Materials_Resistivity.Name = "ComboBox_Materials_Resistivity"
        Me.ComboBox_Materials_Resistivity.Size = New System.Drawing.Size(185, 21)
        Me.ComboBox_Materials_Resistivity.TabIndex = 0
        '
        'GroupBox_Material
        '
        Me.GroupBox_Material.Controls.Add(Me.lblResistivity)
        Me.GroupBox_Material.Controls.Add(Me.ComboBox_Materials_Resistivity)
        Me.GroupBox_Material.Location = New System.Drawing.Point(6, 283)
        Me.GroupBox_Material.Name = "GroupBox_Material"
        Me.GroupBox_Material.Size = New System.Drawing.Size(400, 47)
        Me.GroupBox_Material.TabIndex = 2
        Me.GroupBox_Material.TabStop = False
        Me.GroupBox_Material.Text = "Material / Resistivity (Ohm Metres)"
        '
        'lblResistivity
        '
        Me.lblResistivity.Location = New System.Drawing.Point(239, 15)
        Me.lblResistivity.Name = "lblResistivity"
        Me.lblResistivity.Size = New System.Drawing.Size(137, 23)
        Me.lblResistivity.TabIndex = 2
        Me.lblResistivity.Text = "Resistivity"
        Me.lblResistivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(413, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem, Me.MenuItem_Exit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'MenuItem_Exit
        '
        Me.MenuItem_Exit.Name = "MenuItem_Exit"
        Me.MenuItem_Exit.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_Exit.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.MenuItem_EditMaterials, Me.NumberAccuracyToolStripMenuItem, Me.MenuItem_ParameterEntry})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Enabled = False
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.OptionsToolStripMenuItem.Text = "Options"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'MenuItem_EditMaterials
        '
        Me.MenuItem_EditMaterials.Name = "MenuItem_EditMaterials"
        Me.MenuItem_EditMaterials.Size = New System.Drawing.Size(158, 22)
        Me.MenuItem_EditMaterials.Text = "Edit Materials"
        '
        'NumberAccuracyToolStripMenuItem
        '
        Me.NumberAccuracyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_1_DecimalPlaces, Me.MenuItem_2_DecimalPlaces, Me.MenuItem_3_DecimalPlaces, Me.MenuItem_4_DecimalPlaces, Me.MenuItem_5_DecimalPlaces, Me.MenuItem_6_DecimalPlaces})
        Me.NumberAccuracyToolStripMenuItem.Name = "NumberAccuracyToolStripMenuItem"
        Me.NumberAccuracyToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.NumberAccuracyToolStripMenuItem.Text = "Number Accuracy"
        '
        'MenuItem_1_DecimalPlaces
        '
        Me.MenuItem_1_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_1_DecimalPlaces.Name = "MenuItem_1_DecimalPlaces"
        Me.MenuItem_1_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_1_DecimalPlaces.Text = "1 Decimal Place"
        '
        'MenuItem_2_DecimalPlaces
        '
        Me.MenuItem_2_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_2_DecimalPlaces.Name = "MenuItem_2_DecimalPlaces"
        Me.MenuItem_2_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_2_DecimalPlaces.Text = "2 Decimal Places"
        '
        'MenuItem_3_DecimalPlaces
        '
        Me.MenuItem_3_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_3_DecimalPlaces.Name = "MenuItem_3_DecimalPlaces"
        Me.MenuItem_3_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_3_DecimalPlaces.Text = "3 Decimal Places"
        '
        'MenuItem_4_DecimalPlaces
        '
        Me.MenuItem_4_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_4_DecimalPlaces.Name = "MenuItem_4_DecimalPlaces"
        Me.MenuItem_4_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_4_DecimalPlaces.Text = "4 Decimal Places"
        '
        'MenuItem_5_DecimalPlaces
        '
        Me.MenuItem_5_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_5_DecimalPlaces.Name = "MenuItem_5_DecimalPlaces"
        Me.MenuItem_5_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_5_DecimalPlaces.Text = "5 Decimal Places"
        '
        'MenuItem_6_DecimalPlaces
        '
        Me.MenuItem_6_DecimalPlaces.CheckOnClick = True
        Me.MenuItem_6_DecimalPlaces.Name = "MenuItem_6_DecimalPlaces"
        Me.MenuItem_6_DecimalPlaces.Size = New System.Drawing.Size(152, 22)
        Me.MenuItem_6_DecimalPlaces.Text = "6 Decimal Places"
        '
        'MenuItem_ParameterEntry
        '
        Me.MenuItem_ParameterEntry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_ParameterEntry_Global, Me.MenuItem_ParameterEntry_Local})
        Me.MenuItem_ParameterEntry.Name = "MenuItem_ParameterEntry"
        Me.MenuItem_ParameterEntry.Size = New System.Drawing.Size(158, 22)
        Me.MenuItem_ParameterEntry.Text = "Parameter Entry"
        '
        'MenuItem_ParameterEntry_Global
        '
        Me.MenuItem_ParameterEntry_Global.CheckOnClick = True
        Me.MenuItem_ParameterEntry_Global.Name = "MenuItem_ParameterEntry_Global"
        Me.MenuItem_ParameterEntry_Global.Size = New System.Drawing.Size(103, 22)
        Me.MenuItem_ParameterEntry_Global.Text = "Global"
        '
        'MenuItem_ParameterEntry_Local
        '
        Me.MenuItem_ParameterEntry_Local.CheckOnClick = True
        Me.MenuItem_ParameterEntry_Local.Name = "MenuItem_ParameterEntry_Local"
        Me.MenuItem_ParameterEntry_Local.Size = New System.Drawing.Size(103, 22)
        Me.MenuItem_ParameterEntry_Local.Text = "Local"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_ApplicationNote, Me.MenuItem_About, Me.MenuItem_Debug_DisplayApplicationDataPath})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'MenuItem_ApplicationNote
        '
        Me.MenuItem_ApplicationNote.Name = "MenuItem_ApplicationNote"
        Me.MenuItem_ApplicationNote.Size = New System.Drawing.Size(222, 22)
        Me.MenuItem_ApplicationNote.Text = "Application Note"
        '
        'MenuItem_About
        '
        Me.MenuItem_About.Name = "MenuItem_About"
        Me.MenuItem_About.Size = New System.Drawing.Size(222, 22)
        Me.MenuItem_About.Text = "About"
        '
        'GroupBox_Units
        '
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Millimetre)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Micron)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Inch)
        Me.GroupBox_Units.Controls.Add(Me.RadioButton_Unit_Thou)
        Me.GroupBox_Units.Location = New System.Drawing.Point(7, 331)
        Me.GroupBox_Units.Name = "GroupBox_Units"
        Me.GroupBox_Units.Size = New System.Drawing.Size(399, 36)
        Me.GroupBox_Units.TabIndex = 4
        Me.GroupBox_Units.TabStop = False
        Me.GroupBox_Units.Text = "Units"
        '
        'RadioButton_Unit_Millimetre
        '
        Me.RadioButton_Unit_Millimetre.AutoSize = True
        Me.RadioButton_Unit_Millimetre.Location = New System.Drawing.Point(309, 13)
        Me.RadioButton_Unit_Millimetre.Name = "RadioButton_Unit_Millimetre"
        Me.RadioButton_Unit_Millimetre.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton_Unit_Millimetre.TabIndex = 8
        Me.RadioButton_Unit_Millimetre.TabStop = True
        Me.RadioButton_Unit_Millimetre.Text = "Millimetres"
        Me.RadioButton_Unit_Millimetre.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Micron
        '
        Me.RadioButton_Unit_Micron.AutoSize = True
        Me.RadioButton_Unit_Micron.Location = New System.Drawing.Point(204, 13)
        Me.RadioButton_Unit_Micron.Name = "RadioButton_Unit_Micron"
        Me.RadioButton_Unit_Micron.Size = New System.Drawing.Size(62, 17)
        Me.RadioButton_Unit_Micron.TabIndex = 7
        Me.RadioButton_Unit_Micron.TabStop = True
        Me.RadioButton_Unit_Micron.Text = "Microns"
        Me.RadioButton_Unit_Micron.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Inch
        '
        Me.RadioButton_Unit_Inch.AutoSize = True
        Me.RadioButton_Unit_Inch.Location = New System.Drawing.Point(104, 13)
        Me.RadioButton_Unit_Inch.Name = "RadioButton_Unit_Inch"
        Me.RadioButton_Unit_Inch.Size = New System.Drawing.Size(57, 17)
        Me.RadioButton_Unit_Inch.TabIndex = 6
        Me.RadioButton_Unit_Inch.TabStop = True
        Me.RadioButton_Unit_Inch.Text = "Inches"
        Me.RadioButton_Unit_Inch.UseVisualStyleBackColor = True
        '
        'RadioButton_Unit_Thou
        '
        Me.RadioButton_Unit_Thou.AutoSize = True
        Me.RadioButton_Unit_Thou.Location = New System.Drawing.Point(18, 13)
        Me.RadioButton_Unit_Thou.Name = "RadioButton_Unit_Thou"
        Me.RadioButton_Unit_Thou.Size = New System.Drawing.Size(43, 17)
        Me.RadioButton_Unit_Thou.TabIndex = 5
        Me.RadioButton_Unit_Thou.TabStop = True
        Me.RadioButton_Unit_Thou.Text = "Mils"
        Me.RadioButton_Unit_Thou.UseVisualStyleBackColor = True
        '
        'GroupBox_Track_Dimensions
        '
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.TrackBar_LineLength)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.TrackBar_TraceThickness)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.TrackBar_UpperTraceWidth)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.TrackBar_LowerTraceWidth)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtLength)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtT1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtW2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.txtW1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblL)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblLength)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblT1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblThickness)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblW2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblWidth2)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblW1)
        Me.GroupBox_Track_Dimensions.Controls.Add(Me.lblWidth1)
        Me.GroupBox_Track_Dimensions.Location = New System.Drawing.Point(7, 371)
        Me.GroupBox_Track_Dimensions.Name = "GroupBox_Track_Dimensions"
        Me.GroupBox_Track_Dimensions.Size = New System.Drawing.Size(399, 120)
        Me.GroupBox_Track_Dimensions.TabIndex = 5
        Me.GroupBox_Track_Dimensions.TabStop = False
        Me.GroupBox_Track_Dimensions.Text = "Track Dimensions"
        '
        'TrackBar_LineLength
        '
        Me.TrackBar_LineLength.AutoSize = False
        Me.TrackBar_LineLength.LargeChange = 1
        Me.TrackBar_LineLength.Location = New System.Drawing.Point(264, 88)
        Me.TrackBar_LineLength.Name = "TrackBar_LineLength"
        Me.TrackBar_LineLength.Size = New System.Drawing.Size(129, 21)
        Me.TrackBar_LineLength.TabIndex = 5
        Me.TrackBar_LineLength.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackBar_TraceThickness
        '
        Me.TrackBar_TraceThickness.AutoSize = False
        Me.TrackBar_TraceThickness.LargeChange = 1
        Me.TrackBar_TraceThickness.Location = New System.Drawing.Point(264, 65)
        Me.TrackBar_TraceThickness.Name = "TrackBar_TraceThickness"
        Me.TrackBar_TraceThickness.Size = New System.Drawing.Size(129, 21)
        Me.TrackBar_TraceThickness.TabIndex = 5
        Me.TrackBar_TraceThickness.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackBar_UpperTraceWidth
        '
        Me.TrackBar_UpperTraceWidth.AutoSize = False
        Me.TrackBar_UpperTraceWidth.LargeChange = 1
        Me.TrackBar_UpperTraceWidth.Location = New System.Drawing.Point(265, 42)
        Me.TrackBar_UpperTraceWidth.Name = "TrackBar_UpperTraceWidth"
        Me.TrackBar_UpperTraceWidth.Size = New System.Drawing.Size(129, 21)
        Me.TrackBar_UpperTraceWidth.TabIndex = 5
        Me.TrackBar_UpperTraceWidth.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'TrackBar_LowerTraceWidth
        '
        Me.TrackBar_LowerTraceWidth.AutoSize = False
        Me.TrackBar_LowerTraceWidth.LargeChange = 1
        Me.TrackBar_LowerTraceWidth.Location = New System.Drawing.Point(264, 19)
        Me.TrackBar_LowerTraceWidth.Name = "TrackBar_LowerTraceWidth"
        Me.TrackBar_LowerTraceWidth.Size = New System.Drawing.Size(129, 21)
        Me.TrackBar_LowerTraceWidth.TabIndex = 5
        Me.TrackBar_LowerTraceWidth.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'txtLength
        '
        Me.txtLength.Location = New System.Drawing.Point(174, 88)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(92, 20)
        Me.txtLength.TabIndex = 4
        Me.txtLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtT1
        '
        Me.txtT1.Location = New System.Drawing.Point(174, 65)
        Me.txtT1.Name = "txtT1"
        Me.txtT1.Size = New System.Drawing.Size(92, 20)
        Me.txtT1.TabIndex = 3
        Me.txtT1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtW2
        '
        Me.txtW2.Location = New System.Drawing.Point(174, 42)
        Me.txtW2.Name = "txtW2"
        Me.txtW2.Size = New System.Drawing.Size(92, 20)
        Me.txtW2.TabIndex = 2
        Me.txtW2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtW1
        '
        Me.txtW1.Location = New System.Drawing.Point(174, 19)
        Me.txtW1.Name = "txtW1"
        Me.txtW1.Size = New System.Drawing.Size(92, 20)
        Me.txtW1.TabIndex = 1
        Me.txtW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblL
        '
        Me.lblL.Location = New System.Drawing.Point(143, 86)
        Me.lblL.Name = "lblL"
        Me.lblL.Size = New System.Drawing.Size(36, 23)
        Me.lblL.TabIndex = 0
        Me.lblL.Text = "LL"
        Me.lblL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLength
        '
        Me.lblLength.Location = New System.Drawing.Point(8, 86)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(126, 23)
        Me.lblLength.TabIndex = 0
        Me.lblLength.Text = "Length of Line"
        Me.lblLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblT1
        '
        Me.lblT1.Location = New System.Drawing.Point(143, 63)
        Me.lblT1.Name = "lblT1"
        Me.lblT1.Size = New System.Drawing.Size(36, 23)
        Me.lblT1.TabIndex = 0
        Me.lblT1.Text = "T1"
        Me.lblT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblThickness
        '
        Me.lblThickness.Location = New System.Drawing.Point(8, 63)
        Me.lblThickness.Name = "lblThickness"
        Me.lblThickness.Size = New System.Drawing.Size(126, 23)
        Me.lblThickness.TabIndex = 0
        Me.lblThickness.Text = "Trace Thickness"
        Me.lblThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW2
        '
        Me.lblW2.Location = New System.Drawing.Point(143, 40)
        Me.lblW2.Name = "lblW2"
        Me.lblW2.Size = New System.Drawing.Size(36, 23)
        Me.lblW2.TabIndex = 0
        Me.lblW2.Text = "W2"
        Me.lblW2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWidth2
        '
        Me.lblWidth2.Location = New System.Drawing.Point(8, 40)
        Me.lblWidth2.Name = "lblWidth2"
        Me.lblWidth2.Size = New System.Drawing.Size(126, 23)
        Me.lblWidth2.TabIndex = 0
        Me.lblWidth2.Text = "Upper Trace Width"
        Me.lblWidth2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblW1
        '
        Me.lblW1.Location = New System.Drawing.Point(143, 17)
        Me.lblW1.Name = "lblW1"
        Me.lblW1.Size = New System.Drawing.Size(36, 23)
        Me.lblW1.TabIndex = 0
        Me.lblW1.Text = "W1"
        Me.lblW1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWidth1
        '
        Me.lblWidth1.Location = New System.Drawing.Point(8, 17)
        Me.lblWidth1.Name = "lblWidth1"
        Me.lblWidth1.Size = New System.Drawing.Size(126, 23)
        Me.lblWidth1.TabIndex = 0
        Me.lblWidth1.Text = "Lower Trace Width"
        Me.lblWidth1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox_DC_Resistance
        '
        Me.GroupBox_DC_Resistance.Controls.Add(Me.Label1)
        Me.GroupBox_DC_Resistance.Controls.Add(Me.txtResistanceResult)
        Me.GroupBox_DC_Resistance.Location = New System.Drawing.Point(6, 495)
        Me.GroupBox_DC_Resistance.Name = "GroupBox_DC_Resistance"
        Me.GroupBox_DC_Resistance.Size = New System.Drawing.Size(195, 80)
        Me.GroupBox_DC_Resistance.TabIndex = 6
        Me.GroupBox_DC_Resistance.TabStop = False
        Me.GroupBox_DC_Resistance.Text = "DC Resistance Of Track (Ohms)"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(142, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ω"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtResistanceResult
        '
        Me.txtResistanceResult.BackColor = System.Drawing.Color.Azure
        Me.txtResistanceResult.Location = New System.Drawing.Point(10, 20)
        Me.txtResistanceResult.Name = "txtResistanceResult"
        Me.txtResistanceResult.ReadOnly = True
        Me.txtResistanceResult.Size = New System.Drawing.Size(125, 20)
        Me.txtResistanceResult.TabIndex = 0
        Me.txtResistanceResult.TabStop = False
        Me.txtResistanceResult.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox_Voltage_Drop
        '
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.lblVoltageDrop)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.lblCurrent)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.txtVoltageDrop)
        Me.GroupBox_Voltage_Drop.Controls.Add(Me.txtCurrent)
        Me.GroupBox_Voltage_Drop.Location = New System.Drawing.Point(207, 495)
        Me.GroupBox_Voltage_Drop.Name = "GroupBox_Voltage_Drop"
        Me.GroupBox_Voltage_Drop.Size = New System.Drawing.Size(200, 80)
        Me.GroupBox_Voltage_Drop.TabIndex = 7
        Me.GroupBox_Voltage_Drop.TabStop = False
        Me.GroupBox_Voltage_Drop.Text = "Voltage Drop"
        '
        'lblVoltageDrop
        '
        Me.lblVoltageDrop.Location = New System.Drawing.Point(6, 43)
        Me.lblVoltageDrop.Name = "lblVoltageDrop"
        Me.lblVoltageDrop.Size = New System.Drawing.Size(105, 23)
        Me.lblVoltageDrop.TabIndex = 1
        Me.lblVoltageDrop.Text = "VD (Volts)"
        Me.lblVoltageDrop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrent
        '
        Me.lblCurrent.Location = New System.Drawing.Point(6, 17)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(105, 23)
        Me.lblCurrent.TabIndex = 1
        Me.lblCurrent.Text = "Current (Amps)"
        Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVoltageDrop
        '
        Me.txtVoltageDrop.BackColor = System.Drawing.Color.Azure
        Me.txtVoltageDrop.Location = New System.Drawing.Point(117, 45)
        Me.txtVoltageDrop.Name = "txtVoltageDrop"
        Me.txtVoltageDrop.ReadOnly = True
        Me.txtVoltageDrop.Size = New System.Drawing.Size(73, 20)
        Me.txtVoltageDrop.TabIndex = 0
        '
        'txtCurrent
        '
        Me.txtCurrent.Location = New System.Drawing.Point(117, 19)
        Me.txtCurrent.Name = "txtCurrent"
        Me.txtCurrent.Size = New System.Drawing.Size(73, 20)
        Me.txtCurrent.TabIndex = 0
        '
        'MenuItem_Debug_DisplayApplicationDataPath
        '
        Me.MenuItem_Debug_DisplayApplicationDataPath.Enabled = False
        Me.MenuItem_Debug_DisplayApplicationDataPath.Name = "MenuItem_Debug_DisplayApplicationDataPath"
        Me.MenuItem_Debug_DisplayApplicationDataPath.Size = New System.Drawing.Size(222, 22)
        Me.MenuItem_Debug_DisplayApplicationDataPath.Text = "~Display Application Data Path"
        Me.MenuItem_Debug_DisplayApplicationDataPath.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 579)
        Me.Controls.Add(Me.GroupBox_Voltage_Drop)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox_DC_Resistance)
        Me.Controls.Add(Me.GroupBox_Track_Dimensions)
        Me.Controls.Add(Me.GroupBox_Units)
        Me.Controls.Add(Me.GroupBox_Material)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Track Resistance Calculator"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Material.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_Units.ResumeLayout(False)
        Me.GroupBox_Units.PerformLayout()
        Me.GroupBox_Track_Dimensions.ResumeLayout(False)
        Me.GroupBox_Track_Dimensions.PerformLayout()
        CType(Me.TrackBar_LineLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_TraceThickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_UpperTraceWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_LowerTraceWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_DC_Resistance.ResumeLayout(False)
        Me.GroupBox_DC_Resistance.PerformLayout()
        Me.GroupBox_Voltage_Drop.ResumeLayout(False)
        Me.GroupBox_Voltage_Drop.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox_Materials_Resistivity As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_Material As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Units As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_Unit_Millimetre As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Micron As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Inch As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Unit_Thou As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox_Track_Dimensions As System.Windows.Forms.GroupBox
    Friend WithEvents lblThickness As System.Windows.Forms.Label
    Friend WithEvents lblWidth2 As System.Windows.Forms.Label
    Friend WithEvents lblWidth1 As System.Windows.Forms.Label
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents txtT1 As System.Windows.Forms.TextBox
    Friend WithEvents txtW2 As System.Windows.Forms.TextBox
    Friend WithEvents txtW1 As System.Windows.Forms.TextBox
    Friend WithEvents lblL As System.Windows.Forms.Label
    Friend WithEvents lblT1 As System.Windows.Forms.Label
    Friend WithEvents lblW2 As System.Windows.Forms.Label
    Friend WithEvents lblW1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_DC_Resistance As System.Windows.Forms.GroupBox
    Friend WithEvents lblResistivity As System.Windows.Forms.Label
    Friend WithEvents txtResistanceResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem_EditMaterials As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberAccuracyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_2_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_3_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_4_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_5_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_6_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_1_DecimalPlaces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ApplicationNote As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry_Global As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_ParameterEntry_Local As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrackBar_LineLength As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_TraceThickness As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_UpperTraceWidth As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_LowerTraceWidth As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox_Voltage_Drop As System.Windows.Forms.GroupBox
    Friend WithEvents txtVoltageDrop As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrent As System.Windows.Forms.TextBox
    Friend WithEvents lblVoltageDrop As System.Windows.Forms.Label
    Friend WithEvents lblCurrent As System.Windows.Forms.Label
    Friend WithEvents MenuItem_Debug_DisplayApplicationDataPath As System.Windows.Forms.ToolStripMenuItem

End Class
