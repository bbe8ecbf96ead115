' Main window of a calculator for the DC resistance and voltage drop of a trace, driven by one
' shared CTRC_Engine that holds the materials, units, number accuracy, parameter-entry mode and
' current. Startup needs command-line arguments: the constructor fills the materials list, syncs
' the menus from the engine, applies the arguments and may show a splash screen, while Load closes
' the form when there were none. Text boxes and trackbars are two views of the same four
' dimensions. Any edit is validated (non-numeric fields become 0) and stored into the engine's
' materials, either into every material or only the selected one depending on the entry mode. The
' engine then computes resistance and voltage drop, which are shown in the engine's accuracy
' format. A unit change stores, converts, resizes the trackbar ranges and redisplays, and closing
' the form saves the materials to a config file under the user's application-data folder.
Imports TRCEngine
Imports System.Threading

Public Class frmMain

    ' -------------------------------------------------------------------------------
    '   PRIVATE DATA MEMBERS
    ' -------------------------------------------------------------------------------
    Private _trcEngine As TRCEngine.CTRC_Engine = New TRCEngine.CTRC_Engine
    ''' <summary>
    ''' Read only by the constructor; argument 0 can turn it off with NOSPLASH.
    ''' </summary>
    Private _blnDisplaySplash As Boolean = True
    ''' <summary>
    ''' Set in the constructor when there are no command-line arguments; the Load handler then
    ''' closes the form before it is used.
    ''' </summary>
    Private _blnCancelStartUp As Boolean = False
    ''' <summary>
    ''' Trackbar ranges are fixed in inches and converted to the current units. For example, 0.4 in
    ''' becomes 400 mils, 10160 microns or 10.16 mm.
    ''' </summary>
    Private Const _sngMAX_TRACKBAR_UPPER_TRACE_WIDTH_INCHES As Single = 0.4
    Private Const _sngMAX_TRACKBAR_LOWER_TRACE_WIDTH_INCHES As Single = 0.4
    Private Const _sngMAX_TRACKBAR_TRACE_THICKNESS_INCHES As Single = 0.4
    Private Const _sngMAX_TRACKBAR_LINE_LENGTH_INCHES As Single = 15
    ''' <summary>
    ''' Value of one trackbar step in each unit. 0.2 mil equals 0.0002 in, so a mils trackbar has
    ''' twenty times as many steps as an inches trackbar over the same range.
    ''' </summary>
    Private Const _sngMAX_TRACKBAR_MIL_TICK_VALUE As Single = 0.2
    Private Const _sngMAX_TRACKBAR_INCH_TICK_VALUE As Single = 0.004
    Private Const _sngMAX_TRACKBAR_MICRON_TICK_VALUE As Single = 10
    Private Const _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE As Single = 0.01

    ''' <summary>
    ''' Loads the assembly named LocalizationResource when the form is created; the form cannot be
    ''' constructed if it cannot be loaded.
    ''' </summary>
    Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    ''' <summary>
    ''' Supplies localized strings; it is used here only for the invalid-parameter message.
    ''' </summary>
    Private _locStringResource As New Resources.ResourceManager("LocalizationResource.TRCStrings", _myResources)

    ''' <summary>
    ''' Controls and engine state must be ready before the command line is applied, because each
    ''' step below raises events that read the text boxes and write back into the engine.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Do not allow program to run if no command line data is supplied
        ' ---------------------------------------------------------------
        If My.Application.CommandLineArgs.Count = 0 Then
            ' Nothing else is initialised in this case; the Load handler closes the form at once.
            _blnCancelStartUp = True

        Else
            _blnCancelStartUp = False
        End If

        If _blnCancelStartUp = False Then
            ' The current is shown first because every calculation that the steps below trigger
            ' stores txtCurrent back into the engine, and validation would otherwise replace an
            ' empty field with 0.
            txtCurrent.Text = _trcEngine.Current
            ' The saved units' ranges, so that showing the first material does not clamp its values.
            SetTrackbar_Maximums()

            ' Selecting index 1 raises SelectedIndexChanged, which displays the second material
            ' and calculates. The collection must therefore hold at least two entries.
            PopulateMaterialsComboBox(1)
            ' The menu checks only mirror the engine. Nothing is recalculated here.
            SetAccuracyMenuItem()
            SetParameterEntryMenuItem()

            ' Populate fields using command line arguments
            '---------------------------------------------
            ProcessCommandLineArguments_Startup()

            ' Display the splash screen
            ' -------------------------
            If _blnDisplaySplash Then
                ' The splash screen is modal and is shown from the constructor, so it appears and
                ' is closed before the main form is displayed.
                DisplaySplashScreen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the splash screen centred and outside the taskbar, then blocks until it is closed.
    ''' </summary>
    Private Sub DisplaySplashScreen()
        Dim frm As New frmSplashScreen

        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowInTaskbar = False
        frm.ShowDialog()

        ' Pauses the UI thread for 250 ms after the splash screen closes, before construction
        ' finishes.
        Thread.Sleep(250)
    End Sub

    ''' <summary>
    ''' Closing here rather than in the constructor means no window is left open when startup was
    ''' refused for lack of arguments.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If _blnCancelStartUp = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, including Exit in the menu. Whatever the materials hold at that moment
    ''' becomes the saved default.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Save the default materials config file
        ' --------------------------------------
        If _trcEngine.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\") = False Then
            ' Creates the vendor folder under the user's application-data folder so that the save
            ' below has a destination.
            _trcEngine.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\")
        End If

        ' Writes the whole materials collection, including any dimensions stored from the fields,
        ' into trcconfig.cfg.
        _trcEngine.SaveMaterialsData(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\trcconfig.cfg")

    End Sub
    ''' <summary>
    ''' Arguments are positional. 0 is SPLASH or NOSPLASH; 1 is MILS, INCHES, MICRONS or
    ''' MILLIMETRES; 2 to 5 are W1, W2, T1 and length. Keywords are upper-cased before matching, and
    ''' unmatched keywords are ignored. Dimensions not supplied keep the selected material's values.
    ''' </summary>
    Public Sub ProcessCommandLineArguments_Startup()
        ' Populate fields using command line arguments
        '---------------------------------------------
        Dim strW1 As String = ""
        ' An empty string marks a dimension that was not given on the command line; after the loop
        ' it is replaced with the text box value.
        Dim strW2 As String = ""
        Dim strT1 As String = ""
        Dim strLL As String = ""

        ' The constructor calls this only when arguments exist, so the Else branch is reached only
        ' through other callers of this public method.
        If My.Application.CommandLineArgs.Count > 0 Then
            ' 0) check for splash on/off
            ' 1) get the unit type, then call setradiobuttons()
            ' 2) get currently selected material from combo
            ' 3) get the index of _materialcollection where the material name is equal to a single value surrounded by quotes
            ' 4) set _materialcollection field values from command line arg fields 2, 3, 4, 5
            ' 5) calculate

            Dim strMaterial As String

            ' Step 0) + 1)
            For intParam = 0 To My.Application.CommandLineArgs.Count - 1
                ' Arguments are read by position, so a dimension cannot be given without the two
                ' keywords before it. Any argument after index 5 is ignored.
                If intParam = 0 Then
                    Dim strParamUC As String = My.Application.CommandLineArgs(intParam)
                    strParamUC = strParamUC.ToUpper

                    ' An unknown keyword leaves the splash screen at its default setting of being
                    ' shown.
                    Select Case strParamUC
                        Case "NOSPLASH"
                            _blnDisplaySplash = False

                        Case "SPLASH"
                            _blnDisplaySplash = True

                    End Select

                ElseIf intParam = 1 Then
                    ' Checking a different unit button raises its CheckedChanged handler, which
                    ' converts and redisplays. The text box fallbacks read below therefore already
                    ' hold values in the new units. If that button is already checked, no event
                    ' fires.
                    Dim strParamUC As String = My.Application.CommandLineArgs(intParam)
                    strParamUC = strParamUC.ToUpper

                    Select Case strParamUC
                        Case "MILS"
                            SetUnitsRadioButtons(mConstants.eUNITS.Thou_Mils)

                        Case "INCHES"
                            SetUnitsRadioButtons(mConstants.eUNITS.Inch)

                        Case "MICRONS"
                            SetUnitsRadioButtons(mConstants.eUNITS.Micron)

                        Case "MILLIMETRES"
                            SetUnitsRadioButtons(mConstants.eUNITS.Millimetre)

                    End Select

                ElseIf intParam = 2 Then
                    ' Dimension arguments are kept as raw text and are not checked here; they are
                    ' validated only when the fields are recalculated.
                    strW1 = My.Application.CommandLineArgs(intParam)

                ElseIf intParam = 3 Then
                    strW2 = My.Application.CommandLineArgs(intParam)

                ElseIf intParam = 4 Then
                    strT1 = My.Application.CommandLineArgs(intParam)

                ElseIf intParam = 5 Then
                    strLL = My.Application.CommandLineArgs(intParam)

                End If

            Next

            ' Dimensions not supplied keep the values shown for the selected material.
            If strW1 = "" Then strW1 = txtW1.Text
            ' For example, the arguments SPLASH MILS 10 supply only W1, so W2, T1 and length keep
            ' the values already shown for the selected material.
            If strW2 = "" Then strW2 = txtW2.Text
            If strT1 = "" Then strT1 = txtT1.Text
            If strLL = "" Then strLL = txtLength.Text

            ' Step 2)
            strMaterial = ComboBox_Materials_Resistivity.SelectedItem.ToString

            ' Step 3) + 4)
            ' In global entry every material receives the same values. In local entry only the
            ' first material whose name matches the selected one does.
            For intMaterial As Integer = 0 To _trcEngine.MaterialCollection.Count - 1
                ' The mode is tested on every pass. A mode that matches neither case writes
                ' nothing.
                If _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                    _trcEngine.MaterialCollection(intMaterial).W1 = strW1
                    _trcEngine.MaterialCollection(intMaterial).W2 = strW2
                    _trcEngine.MaterialCollection(intMaterial).T1 = strT1
                    _trcEngine.MaterialCollection(intMaterial).Length = strLL

                ElseIf _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL Then
                    ' Save parameters from appropriate temporary memory to the current material field
                    '---------------------------------------------------------------------------------
                    If strMaterial = _trcEngine.MaterialCollection(intMaterial).MaterialName Then
                        _trcEngine.MaterialCollection(intMaterial).W1 = strW1
                        _trcEngine.MaterialCollection(intMaterial).W2 = strW2
                        _trcEngine.MaterialCollection(intMaterial).T1 = strT1
                        _trcEngine.MaterialCollection(intMaterial).Length = strLL

                        ' Only the first material with the selected name is updated, even if names
                        ' repeat.
                        Exit For
                    End If

                End If
            Next
            ' Reselects index 1, which redisplays the stored values and raises a recalculation
            ' before the explicit one below.
            PopulateMaterialsComboBox(1)
        Else
            ' Without arguments the radio buttons are just synced to the engine's units. If that
            ' button is already checked, nothing is converted.
            SetUnitsRadioButtons(_trcEngine.Units)
        End If

        ' Step 5)
        CalculateResistance()
    End Sub
    ''' <summary>
    ''' Applies a new set of values to the running window. Unlike startup, the units keyword is
    ''' matched exactly as given and is not upper-cased, and all four dimensions are written as
    ''' passed, with no fallback to the text boxes.
    ''' </summary>
    Public Sub ProcessCommandLineArguments_AlreadyRunning(ByVal pstrUnits As String, ByVal pstrW1 As String, ByVal pstrW2 As String, ByVal pstrT1 As String, ByVal pstrLL As String)
        Dim strMaterial As String
        Dim intMaterialIndex As Integer

        ' A keyword that is not recognised leaves the current units in place.
        Select Case pstrUnits
            Case "MILS"
                SetUnitsRadioButtons(mConstants.eUNITS.Thou_Mils)

            Case "INCHES"
                SetUnitsRadioButtons(mConstants.eUNITS.Inch)

            Case "MICRONS"
                SetUnitsRadioButtons(mConstants.eUNITS.Micron)

            Case "MILLIMETRES"
                SetUnitsRadioButtons(mConstants.eUNITS.Millimetre)

        End Select

        ' In local mode this name decides which material receives the values. It is read after any
        ' unit change, which does not alter the selection.
        strMaterial = ComboBox_Materials_Resistivity.SelectedItem.ToString

        ' Same storage rule as at startup: every material in global mode, and only the first name
        ' match in local mode.
        For intMaterialIndex = 0 To _trcEngine.MaterialCollection.Count - 1
            If _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                _trcEngine.MaterialCollection(intMaterialIndex).W1 = pstrW1
                _trcEngine.MaterialCollection(intMaterialIndex).W2 = pstrW2
                _trcEngine.MaterialCollection(intMaterialIndex).T1 = pstrT1
                _trcEngine.MaterialCollection(intMaterialIndex).Length = pstrLL

            ElseIf _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL Then
                ' Save parameters from appropriate temporary memory to the current material field
                '---------------------------------------------------------------------------------
                If strMaterial = _trcEngine.MaterialCollection(intMaterialIndex).MaterialName Then
                    _trcEngine.MaterialCollection(intMaterialIndex).W1 = pstrW1
                    _trcEngine.MaterialCollection(intMaterialIndex).W2 = pstrW2
                    _trcEngine.MaterialCollection(intMaterialIndex).T1 = pstrT1
                    _trcEngine.MaterialCollection(intMaterialIndex).Length = pstrLL

                    Exit For
                End If

            End If
        Next
        ' Index 1 is selected again whichever material was selected before, so the display always
        ' moves to the second material.
        PopulateMaterialsComboBox(1)

        ' Step 5)
        CalculateResistance()

    End Sub
    ''' <summary>
    ''' Clears both checks first so that exactly one item is checked for a known mode, and none for
    ''' any other value.
    ''' </summary>
    Private Sub SetParameterEntryMenuItem()
        UncheckAll_ParameterEntry_MenuItems()

        Select Case _trcEngine.ParameterEntry
            Case mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
                MenuItem_ParameterEntry_Global.Checked = True

            Case mConstants.ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL
                MenuItem_ParameterEntry_Local.Checked = True

        End Select

    End Sub
    ''' <summary>
    ''' Same pattern for accuracy: clear all six items, then check the one matching the engine. Six
    ''' decimal places is the highest setting.
    ''' </summary>
    Private Sub SetAccuracyMenuItem()
        UncheckAll_DecimalPlaces_MenuItems()

        Select Case _trcEngine.NumberAccuracy
            Case mConstants.eACCURACY.ONE_DEC_PLACES
                MenuItem_1_DecimalPlaces.Checked = True

            Case mConstants.eACCURACY.TWO_DEC_PLACES
                MenuItem_2_DecimalPlaces.Checked = True

            Case mConstants.eACCURACY.THREE_DEC_PLACES
                MenuItem_3_DecimalPlaces.Checked = True

            Case mConstants.eACCURACY.FOUR_DEC_PLACES
                MenuItem_4_DecimalPlaces.Checked = True

            Case mConstants.eACCURACY.FIVE_DEC_PLACES
                MenuItem_5_DecimalPlaces.Checked = True

            Case mConstants.eACCURACY.SIX_DEC_PLACES
                MenuItem_6_DecimalPlaces.Checked = True

        End Select
    End Sub
    ''' <summary>
    ''' Only checks a button; the unit conversion happens in that button's CheckedChanged handler,
    ''' and only when its state actually changes.
    ''' </summary>
    Private Sub SetUnitsRadioButtons(ByVal eu As mConstants.eUNITS)
        Select Case eu
            Case mConstants.eUNITS.Thou_Mils
                RadioButton_Unit_Thou.Checked = True

            Case mConstants.eUNITS.Inch
                RadioButton_Unit_Inch.Checked = True

            Case mConstants.eUNITS.Micron
                RadioButton_Unit_Micron.Checked = True

            Case mConstants.eUNITS.Millimetre
                RadioButton_Unit_Millimetre.Checked = True

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the list from the engine's materials in collection order, so a list index equals a
    ''' collection index.
    ''' </summary>
    Private Sub PopulateMaterialsComboBox(ByVal pintIndexHighlight As Integer)
        ComboBox_Materials_Resistivity.Items.Clear()

        For material As Integer = 0 To _trcEngine.MaterialCollection.Count - 1
            ComboBox_Materials_Resistivity.Items.Add(_trcEngine.MaterialCollection(material).MaterialName)
        Next material

        ' Because the list has just been rebuilt, assigning the index raises SelectedIndexChanged,
        ' so the new selection is displayed and recalculated. The index must lie within the list.
        ComboBox_Materials_Resistivity.SelectedIndex = pintIndexHighlight

    End Sub
    ''' <summary>
    ''' The old result is blanked first, so a failed calculation does not leave a figure from
    ''' another material on screen.
    ''' </summary>
    Private Sub ComboBox_Materials_Resistivity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Materials_Resistivity.SelectedIndexChanged
        ClearResistanceTextBox()
        DisplayMaterial()
        CalculateResistance()
    End Sub
    ''' <summary>
    ''' Looks up the selected material by name and copies its stored values into the fields, then
    ''' moves the trackbars to match. Only the first material with that name is shown.
    ''' </summary>
    Private Sub DisplayMaterial()
        Dim strSelectedMaterial As String = ComboBox_Materials_Resistivity.SelectedItem.ToString

        For material As Integer = 0 To _trcEngine.MaterialCollection.Count - 1
            If strSelectedMaterial = _trcEngine.MaterialCollection(material).MaterialName Then
                ' Copy data from appropriate classes and display it
                ' -------------------------------------------------
                lblResistivity.Text = Format(_trcEngine.MaterialCollection(material).Resistivity, "0.####E-00") & " Ωm"
                ' The image shown is the material's own object, assigned directly to the picture
                ' box.
                PictureBox1.Image = _trcEngine.MaterialCollection(material).MaterialImage

                ' All four dimensions use the engine's accuracy format; resistivity always uses
                ' four significant decimals in exponent form.
                Dim strFormat As String = _trcEngine.GetNumberAccuracyFormat

                txtW1.Text = Format(_trcEngine.MaterialCollection(material).W1, strFormat)
                txtW2.Text = Format(_trcEngine.MaterialCollection(material).W2, strFormat)
                txtT1.Text = Format(_trcEngine.MaterialCollection(material).T1, strFormat)
                txtLength.Text = Format(_trcEngine.MaterialCollection(material).Length, strFormat)

                ' Must run before the trackbar updates, which convert the text to a number and
                ' would fail on non-numeric text.
                ValidateParameterValues()

                ' Set the value of all trackbars from the appropriate textboxes
                ' -------------------------------------------------------------
                UpdateTrackBar_Value("txtW1")
                UpdateTrackBar_Value("txtW2")
                UpdateTrackBar_Value("txtT1")
                UpdateTrackBar_Value("txtLength")

                ' The trackbar updates may clamp a text box to its trackbar's maximum. The stored
                ' value changes only when the fields are stored again.
                Exit For
            End If
        Next material

    End Sub
    Private Sub ValidateTextField()
    End Sub
    ''' <summary>
    ''' Writes the four dimension text boxes into the engine's materials according to the entry
    ''' mode, and the current into the engine. It returns the collection index of the selected
    ''' material, which CalculateResistance and CalculateVoltageDrop pass to the engine.
    ''' </summary>
    Private Function StoreParameterValues_FromTextBoxes() As Integer
        ' Store local textbox values to appropriate data structures
        '----------------------------------------------------------
        Dim strSelectedMaterial As String = ComboBox_Materials_Resistivity.SelectedItem.ToString
        Dim intMaterialIndex As Integer

        ' The index comes from the engine's name lookup, not from the loop below, so it is
        ' returned in both entry modes.
        intMaterialIndex = _trcEngine.GetMaterialIndex_ByMaterialname(strSelectedMaterial)

        For intMaterial As Integer = 0 To _trcEngine.MaterialCollection.Count - 1
            ' In global mode every material gets the same dimensions, so switching materials keeps
            ' the geometry and changes only the resistivity.
            If _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS Then
                _trcEngine.MaterialCollection(intMaterial).W1 = txtW1.Text
                _trcEngine.MaterialCollection(intMaterial).W2 = txtW2.Text
                _trcEngine.MaterialCollection(intMaterial).T1 = txtT1.Text
                _trcEngine.MaterialCollection(intMaterial).Length = txtLength.Text

            ElseIf _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL Then
                ' Save parameters from appropriate temporary memory to the current material field
                '---------------------------------------------------------------------------------
                If strSelectedMaterial = _trcEngine.MaterialCollection(intMaterial).MaterialName Then
                    _trcEngine.MaterialCollection(intMaterial).W1 = txtW1.Text
                    _trcEngine.MaterialCollection(intMaterial).W2 = txtW2.Text
                    _trcEngine.MaterialCollection(intMaterial).T1 = txtT1.Text
                    _trcEngine.MaterialCollection(intMaterial).Length = txtLength.Text

                    ' Later materials with the same name keep their old values.
                    Exit For
                End If

            End If

        Next

        ' The current is engine-wide, not per material, so it is written in both modes.
        _trcEngine.Current = txtCurrent.Text
        ' Callers pass this index to the engine's calculations.
        Return intMaterialIndex
    End Function
    Private Sub ClearResistanceTextBox()
        ' This method blanks the result of the previous calculation
        ' ---------------------------------------------------------
        txtResistanceResult.Clear()
    End Sub
    ''' <summary>
    ''' Validates, stores the fields into the engine, asks the engine for the resistance of the
    ''' selected material, and then always updates the voltage drop.
    ''' </summary>
    Private Sub CalculateResistance()
        ' Calculates the DC resistance of the trace
        ' -----------------------------------------
        Dim intMaterialIndex As Integer
        Dim sngResistance As Single
        Dim strFormat As String

        ' Validation also rewrites bad fields to 0. After an invalid entry the fields show 0 and
        ' nothing is stored or calculated.
        If (ValidateParameterValues()) Then
            intMaterialIndex = StoreParameterValues_FromTextBoxes()

            ' The engine works from the stored values, which is why the fields are stored first;
            ' it does not read the text boxes.
            sngResistance = _trcEngine.CalculateResistance(intMaterialIndex)
            strFormat = _trcEngine.GetNumberAccuracyFormat

            ' The result is shown with the same number of decimal places as the dimension fields.
            txtResistanceResult.Text = Format(sngResistance, strFormat)

        Else
            MsgBox(_locStringResource.GetString("_STR_PARAMETER_INVALID"), MsgBoxStyle.Information)

        End If

        ' Runs even when validation failed, so the voltage drop is revalidated on its own.
        CalculateVoltageDrop()
    End Sub
    ''' <summary>
    ''' Recomputes the resistance instead of reading txtResistanceResult. This keeps it independent
    ''' of the displayed text and lets it run alone when only the current changes.
    ''' </summary>
    Private Sub CalculateVoltageDrop()
        Dim intMaterialIndex As Integer
        Dim sngVoltageDrop As Single
        Dim strFormat As String

        ' Stores the fields again, so the current just typed reaches the engine before the
        ' calculation.
        If (ValidateParameterValues()) Then
            intMaterialIndex = StoreParameterValues_FromTextBoxes()

            ' The engine is given the resistance itself, not the displayed text rounded to the
            ' selected number of decimal places.
            sngVoltageDrop = _trcEngine.CalculateVoltageDrop(_trcEngine.CalculateResistance(intMaterialIndex))
            strFormat = _trcEngine.GetNumberAccuracyFormat

            txtVoltageDrop.Text = Format(sngVoltageDrop, strFormat)

        Else
            MsgBox(_locStringResource.GetString("_STR_PARAMETER_INVALID"), MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' Checks all five fields with IsNumeric, so an empty field fails. Every failing field is set
    ''' to 0 rather than stopping at the first one, and the function returns False if any field
    ''' failed.
    ''' </summary>
    Private Function ValidateParameterValues() As Boolean
        Dim blnFieldsValid As Boolean = True

        ' W1
        If Not IsNumeric(txtW1.Text) Then
            blnFieldsValid = False
            ' Assigning the number 0 stores the text "0", which the next check will accept.
            txtW1.Text = 0
        End If

        ' W2
        If Not IsNumeric(txtW2.Text) Then
            blnFieldsValid = False
            txtW2.Text = 0
        End If

        ' T1
        If Not IsNumeric(txtT1.Text) Then
            blnFieldsValid = False
            txtT1.Text = 0
        End If

        ' LL
        If Not IsNumeric(txtLength.Text) Then
            blnFieldsValid = False
            txtLength.Text = 0
        End If

        ' Current
        If Not IsNumeric(txtCurrent.Text) Then
            blnFieldsValid = False
            txtCurrent.Text = 0
        End If

        Return blnFieldsValid
    End Function
    Private Sub UncheckAll_ParameterEntry_MenuItems()
        MenuItem_ParameterEntry_Global.Checked = False
        MenuItem_ParameterEntry_Local.Checked = False
    End Sub
    Private Sub UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_1_DecimalPlaces.Checked = False
        MenuItem_2_DecimalPlaces.Checked = False
        MenuItem_3_DecimalPlaces.Checked = False
        MenuItem_4_DecimalPlaces.Checked = False
        MenuItem_5_DecimalPlaces.Checked = False
        MenuItem_6_DecimalPlaces.Checked = False
    End Sub
    ''' <summary>
    ''' A unit change stores the current fields, has the engine convert from the old units to the
    ''' new ones, records the new units, then rebuilds trackbar ranges and the display. The other
    ''' three unit handlers follow the same order.
    ''' </summary>
    Private Sub RadioButton_Unit_Thou_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Unit_Thou.CheckedChanged
        ' Read before Units is reassigned, because ConvertUnits needs both the old and the new
        ' units.
        Dim euCurrent As mConstants.eUNITS = _trcEngine.Units
        Dim euNew As mConstants.eUNITS = mConstants.eUNITS.Thou_Mils

        ' Stores first so that values typed but not yet stored are included in the conversion.
        StoreParameterValues_FromTextBoxes()
        _trcEngine.ConvertUnits(euCurrent, euNew)
        _trcEngine.Units = euNew
        ' The new ranges must be in place before DisplayMaterial moves the trackbars, or values
        ' would be clamped against the previous unit's maximum.
        SetTrackbar_Maximums()
        DisplayMaterial()
    End Sub

    ''' <summary>
    ''' Same sequence as the mils handler, with inches as the target.
    ''' </summary>
    Private Sub RadioButton_Unit_Inch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Unit_Inch.CheckedChanged
        Dim euCurrent As mConstants.eUNITS = _trcEngine.Units
        Dim euNew As mConstants.eUNITS = mConstants.eUNITS.Inch

        StoreParameterValues_FromTextBoxes()
        _trcEngine.ConvertUnits(euCurrent, euNew)
        _trcEngine.Units = euNew
        SetTrackbar_Maximums()
        DisplayMaterial()
    End Sub

    ''' <summary>
    ''' Same sequence as the mils handler, with microns as the target.
    ''' </summary>
    Private Sub RadioButton_Unit_Micron_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Unit_Micron.CheckedChanged
        Dim euCurrent As mConstants.eUNITS = _trcEngine.Units
        Dim euNew As mConstants.eUNITS = mConstants.eUNITS.Micron

        StoreParameterValues_FromTextBoxes()
        _trcEngine.ConvertUnits(euCurrent, euNew)
        _trcEngine.Units = euNew
        SetTrackbar_Maximums()
        DisplayMaterial()
    End Sub

    ''' <summary>
    ''' Same sequence as the mils handler, with millimetres as the target.
    ''' </summary>
    Private Sub RadioButton_Unit_Millimetre_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton_Unit_Millimetre.CheckedChanged
        Dim euCurrent As mConstants.eUNITS = _trcEngine.Units
        Dim euNew As mConstants.eUNITS = mConstants.eUNITS.Millimetre

        StoreParameterValues_FromTextBoxes()
        _trcEngine.ConvertUnits(euCurrent, euNew)
        _trcEngine.Units = euNew
        SetTrackbar_Maximums()
        DisplayMaterial()
    End Sub
    ''' <summary>
    ''' When any of the five fields loses focus it is reformatted to the current accuracy and all
    ''' fields are stored. No calculation runs here, because KeyUp already recalculated after each
    ''' key.
    ''' </summary>
    Private Sub ParamTextField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtW1.LostFocus, txtT1.LostFocus, txtW2.LostFocus, txtLength.LostFocus, txtCurrent.LostFocus

        ' Changes the number of digits display to current number accuracy
        ' ---------------------------------------------------------------
        Dim strFormat As String = _trcEngine.GetNumberAccuracyFormat
        Dim tb As TextBox = CType(sender, TextBox)

        If IsNumeric(tb.Text) Then
            ' The value goes through Single, so it carries Single precision before it is
            ' formatted.
            tb.Text = Format(CSng(tb.Text), strFormat)
        Else
            ' Non-numeric text, including an empty field, becomes 0 instead of being kept.
            tb.Text = 0
        End If

        StoreParameterValues_FromTextBoxes()
    End Sub
    ''' <summary>
    ''' Setting Handled to True discards the typed character before it reaches the box.
    ''' </summary>
    Private Sub ParamTextField_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtW1.KeyPress, txtT1.KeyPress, txtW2.KeyPress, txtLength.KeyPress, txtCurrent.KeyPress
        e.Handled = TrapKey(sender, AscW(e.KeyChar))
    End Sub
    ''' <summary>
    ''' Returns True to block a character. It allows digits 0–9, backspace, a comma or full stop,
    ''' the Ctrl+C, Ctrl+V and Ctrl+Z control codes, and Enter. Everything else is blocked,
    ''' including a minus sign and letters.
    ''' </summary>
    Private Function TrapKey(ByRef sender As Object, ByVal a_CharCode As Integer) As Boolean
        ' Traps all inputs except numeric numbers and decimals point
        ' ----------------------------------------------------------
        Dim blnReturn As Boolean = False

        ' Allow digits, backspace, comma, decimal point, copy, paste and undo
        If (a_CharCode >= 48 And a_CharCode <= 57) OrElse _
            (a_CharCode = 8) OrElse _
            (a_CharCode = 44) OrElse _
            (a_CharCode = 46) OrElse _
            (a_CharCode = 3) OrElse _
            (a_CharCode = 22) OrElse _
            (a_CharCode = 26) Then

            ' For an allowed character, only the separator cases can still be blocked.
            Select Case a_CharCode
                Case 44, 46
                    ' Only one decimal separator is allowed
                    If InStr(CType(sender, TextBox).Text, ",") > 0 OrElse InStr(CType(sender, TextBox).Text, ".") > 0 Then
                        ' Both separators count as one kind. With "1,5" in the box, typing "." is
                        ' blocked, and so is a second comma.
                        blnReturn = True
                    End If

                Case Else
                    blnReturn = False

            End Select

        Else
            ' Return is let through, everything else is trapped
            If a_CharCode = 13 Then
                ' Enter is let through so that the box sees it, although it inserts nothing in a
                ' single-line text box.
                blnReturn = False
            Else
                blnReturn = True
            End If
        End If

        TrapKey = blnReturn
    End Function

    Private Sub MenuItem_EditMaterials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_EditMaterials.Click
        EditMaterials()
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, so the materials are saved on this path too.
    ''' </summary>
    Private Sub MenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Exit.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Stores the fields under the old text, then redisplays them in the engine's current format,
    ''' so changing accuracy does not lose typed values.
    ''' </summary>
    Private Sub ApplyNumberAccuracyToParameterFields()
        StoreParameterValues_FromTextBoxes()
        DisplayMaterial()
    End Sub
    ''' <summary>
    ''' Each accuracy item sets the engine's accuracy, reformats the fields and recalculates so that
    ''' the results use the new format. The six handlers differ only in the level they set.
    ''' </summary>
    Private Sub MenuItem_1_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_1_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_1_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.ONE_DEC_PLACES
        ' Must follow the engine update, because DisplayMaterial reads the format from the engine.
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub
    Private Sub MenuItem_2_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_2_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_2_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.TWO_DEC_PLACES
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub
    Private Sub MenuItem_3_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_3_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_3_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.THREE_DEC_PLACES
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub
    Private Sub MenuItem_4_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_4_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_4_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.FOUR_DEC_PLACES
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub
    Private Sub MenuItem_5_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_5_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_5_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.FIVE_DEC_PLACES
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub
    Private Sub MenuItem_6_DecimalPlaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_6_DecimalPlaces.Click
        UncheckAll_DecimalPlaces_MenuItems()
        MenuItem_6_DecimalPlaces.Checked = True
        _trcEngine.NumberAccuracy = mConstants.eACCURACY.SIX_DEC_PLACES
        ApplyNumberAccuracyToParameterFields()
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' Only the engine's mode changes. Nothing is stored or recalculated until the next edit, which
    ''' then writes to all materials.
    ''' </summary>
    Private Sub MenuItem_ParameterEntry_Global_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ParameterEntry_Global.Click
        UncheckAll_ParameterEntry_MenuItems()
        MenuItem_ParameterEntry_Global.Checked = True
        _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
    End Sub
    ''' <summary>
    ''' Switches future stores to the selected material only. Values already copied to other
    ''' materials stay as they are.
    ''' </summary>
    Private Sub MenuItem_ParameterEntry_Local_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ParameterEntry_Local.Click
        UncheckAll_ParameterEntry_MenuItems()
        MenuItem_ParameterEntry_Local.Checked = True
        _trcEngine.ParameterEntry = mConstants.ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL
    End Sub
    ''' <summary>
    ''' Shows the About box modally and disposes it once it is closed.
    ''' </summary>
    Private Sub MenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_About.Click
        Dim frm As New frmAbout

        frm.StartPosition = FormStartPosition.CenterScreen
        frm.ShowInTaskbar = False
        frm.ShowDialog()
        frm.Dispose()

    End Sub

    ''' <summary>
    ''' Opens the application note web page through the shell's default handler.
    ''' </summary>
    Private Sub MenuItem_ApplicationNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_ApplicationNote.Click
        System.Diagnostics.Process.Start("http://www.examplecorp.example/support/cits/AP144.html")

    End Sub
    ''' <summary>
    ''' Drawn on every repaint on top of the material image, so the text stays visible when the
    ''' image changes.
    ''' </summary>
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ' Display the company URL at the bottom left corner of the Picture Box
        ' --------------------------------------------------------------------
        Dim strMessage As String = "www.examplecorp.example"
        Dim fntR As Font = New Font("Arial", 12)
        ' The text is measured each time, so the bottom-left placement holds for any box height.
        ' For example, a 20 px tall string in a 200 px box is drawn at y = 180.
        Dim sizeMessage As SizeF = e.Graphics.MeasureString(strMessage, fntR)
        Dim URL_Point As New PointF(0, PictureBox1.Height - sizeMessage.Height)

        ' Draw URL
        e.Graphics.DrawString(strMessage, fntR, Brushes.Black, URL_Point)
        ' The font is created and disposed on each paint, and nothing is kept between repaints.
        fntR.Dispose()

    End Sub
    ''' <summary>
    ''' Must run whenever the units change, because each maximum is a step count in the current
    ''' unit.
    ''' </summary>
    Private Sub SetTrackbar_Maximums()
        SetTrackbar_UpperTraceWidth_Maximum()
        SetTrackbar_LowerTraceWidth_Maximum()
        SetTrackbar_TraceThickness_Maximum()
        SetTrackbar_LineLength_Maximum()

    End Sub
    ''' <summary>
    ''' Sets the maximum to the inch limit times the unit multiplier, divided by the step value. For
    ''' example, 0.4 in gives 400 mils / 0.2 = 2000 steps, 0.4 / 0.004 = 100 steps in inches, and
    ''' 10160 µm / 10 = 1016 steps.
    ''' </summary>
    Private Sub SetTrackbar_UpperTraceWidth_Maximum()
        Dim sngInUnitsMultiplier As Single
        Dim sngResult As Single
        Dim sngTickValue As Single

        Select Case _trcEngine.Units
            Case mConstants.eUNITS.Thou_Mils
                sngInUnitsMultiplier = 1000
                sngTickValue = _sngMAX_TRACKBAR_MIL_TICK_VALUE

            Case mConstants.eUNITS.Inch
                sngInUnitsMultiplier = 1
                sngTickValue = _sngMAX_TRACKBAR_INCH_TICK_VALUE

            Case mConstants.eUNITS.Micron
                sngInUnitsMultiplier = 25400
                sngTickValue = _sngMAX_TRACKBAR_MICRON_TICK_VALUE

            Case mConstants.eUNITS.Millimetre
                sngInUnitsMultiplier = 25.4
                sngTickValue = _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE

        End Select

        sngResult = _sngMAX_TRACKBAR_UPPER_TRACE_WIDTH_INCHES * sngInUnitsMultiplier
        ' CInt rounds to the nearest whole number, so a Single quotient such as 10.16 / 0.01 still
        ' yields 1016 steps even if it comes out slightly off.
        TrackBar_UpperTraceWidth.Maximum = CInt(sngResult / sngTickValue)

    End Sub

    ''' <summary>
    ''' Same range as the upper width, because both limits are 0.4 in.
    ''' </summary>
    Private Sub SetTrackbar_LowerTraceWidth_Maximum()
        Dim sngInUnitsMultiplier As Single
        Dim sngResult As Single
        Dim sngTickValue As Single

        Select Case _trcEngine.Units
            Case mConstants.eUNITS.Thou_Mils
                sngInUnitsMultiplier = 1000
                sngTickValue = _sngMAX_TRACKBAR_MIL_TICK_VALUE

            Case mConstants.eUNITS.Inch
                sngInUnitsMultiplier = 1
                sngTickValue = _sngMAX_TRACKBAR_INCH_TICK_VALUE

            Case mConstants.eUNITS.Micron
                sngInUnitsMultiplier = 25400
                sngTickValue = _sngMAX_TRACKBAR_MICRON_TICK_VALUE

            Case mConstants.eUNITS.Millimetre
                sngInUnitsMultiplier = 25.4
                sngTickValue = _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE

        End Select

        sngResult = _sngMAX_TRACKBAR_LOWER_TRACE_WIDTH_INCHES * sngInUnitsMultiplier
        TrackBar_LowerTraceWidth.Maximum = CInt(sngResult / sngTickValue)

    End Sub

    ''' <summary>
    ''' Thickness uses the same 0.4 in limit and therefore the same step counts as the widths.
    ''' </summary>
    Private Sub SetTrackbar_TraceThickness_Maximum()
        Dim sngInUnitsMultiplier As Single
        Dim sngResult As Single
        Dim sngTickValue As Single

        Select Case _trcEngine.Units
            Case mConstants.eUNITS.Thou_Mils
                sngInUnitsMultiplier = 1000
                sngTickValue = _sngMAX_TRACKBAR_MIL_TICK_VALUE

            Case mConstants.eUNITS.Inch
                sngInUnitsMultiplier = 1
                sngTickValue = _sngMAX_TRACKBAR_INCH_TICK_VALUE

            Case mConstants.eUNITS.Micron
                sngInUnitsMultiplier = 25400
                sngTickValue = _sngMAX_TRACKBAR_MICRON_TICK_VALUE

            Case mConstants.eUNITS.Millimetre
                sngInUnitsMultiplier = 25.4
                sngTickValue = _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE

        End Select

        sngResult = _sngMAX_TRACKBAR_TRACE_THICKNESS_INCHES * sngInUnitsMultiplier
        TrackBar_TraceThickness.Maximum = CInt(sngResult / sngTickValue)

    End Sub

    ''' <summary>
    ''' A 15 in limit gives 75000 steps in mils, 3750 in inches, and 38100 in microns or
    ''' millimetres.
    ''' </summary>
    Private Sub SetTrackbar_LineLength_Maximum()
        Dim sngInUnitsMultiplier As Single
        Dim sngResult As Single
        Dim sngTickValue As Single

        Select Case _trcEngine.Units
            Case mConstants.eUNITS.Thou_Mils
                sngInUnitsMultiplier = 1000
                sngTickValue = _sngMAX_TRACKBAR_MIL_TICK_VALUE

            Case mConstants.eUNITS.Inch
                sngInUnitsMultiplier = 1
                sngTickValue = _sngMAX_TRACKBAR_INCH_TICK_VALUE

            Case mConstants.eUNITS.Micron
                sngInUnitsMultiplier = 25400
                sngTickValue = _sngMAX_TRACKBAR_MICRON_TICK_VALUE

            Case mConstants.eUNITS.Millimetre
                sngInUnitsMultiplier = 25.4
                sngTickValue = _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE

        End Select

        sngResult = _sngMAX_TRACKBAR_LINE_LENGTH_INCHES * sngInUnitsMultiplier
        TrackBar_LineLength.Maximum = CInt(sngResult / sngTickValue)

    End Sub

    ''' <summary>
    ''' Converts the trackbar position back to a value in the current units and writes it to W1 (the
    ''' lower width), then recalculates. For example, in inches position 25 gives 25 × 0.004 = 0.1.
    ''' </summary>
    Private Sub TrackBar_LowerTraceWidth_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_LowerTraceWidth.Scroll
        Dim sngResult As Single
        Dim sngMultiplier As Single = GetTick_Units_Multiplier()
        Dim strFormat As String

        sngResult = TrackBar_LowerTraceWidth.Value * sngMultiplier
        strFormat = _trcEngine.GetNumberAccuracyFormat

        ' Only the text box is updated here; StoreParameterValues_FromTextBoxes, called from
        ' CalculateResistance, moves it into the engine.
        txtW1.Text = Format(sngResult, strFormat)
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' The upper-width trackbar drives W2, the mirror of the lower-width mapping.
    ''' </summary>
    Private Sub TrackBar_UpperTraceWidth_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_UpperTraceWidth.Scroll
        Dim sngResult As Single
        Dim sngMultiplier As Single = GetTick_Units_Multiplier()
        Dim strFormat As String

        sngResult = TrackBar_UpperTraceWidth.Value * sngMultiplier
        strFormat = _trcEngine.GetNumberAccuracyFormat

        txtW2.Text = Format(sngResult, strFormat)
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' The thickness trackbar drives T1.
    ''' </summary>
    Private Sub TrackBar_TraceThickness_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_TraceThickness.Scroll
        Dim sngResult As Single
        Dim sngMultiplier As Single = GetTick_Units_Multiplier()
        Dim strFormat As String

        sngResult = TrackBar_TraceThickness.Value * sngMultiplier
        strFormat = _trcEngine.GetNumberAccuracyFormat

        txtT1.Text = Format(sngResult, strFormat)
        CalculateResistance()
    End Sub

    ''' <summary>
    ''' The line-length trackbar drives the length field; in mils the top position 75000 gives
    ''' 15000.
    ''' </summary>
    Private Sub TrackBar_LineLength_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar_LineLength.Scroll
        Dim sngResult As Single
        Dim sngMultiplier As Single = GetTick_Units_Multiplier()
        Dim strFormat As String

        sngResult = TrackBar_LineLength.Value * sngMultiplier
        strFormat = _trcEngine.GetNumberAccuracyFormat

        txtLength.Text = Format(sngResult, strFormat)
        CalculateResistance()
    End Sub
    ''' <summary>
    ''' Returns the size of one trackbar step in the current units. It serves both as the divisor
    ''' from text to position and as the multiplier from position to text.
    ''' </summary>
    Private Function GetTick_Units_Multiplier() As Single
        Dim sngTickValue As Single

        Select Case _trcEngine.Units
            Case mConstants.eUNITS.Thou_Mils
                sngTickValue = _sngMAX_TRACKBAR_MIL_TICK_VALUE

            Case mConstants.eUNITS.Inch
                sngTickValue = _sngMAX_TRACKBAR_INCH_TICK_VALUE

            Case mConstants.eUNITS.Micron
                sngTickValue = _sngMAX_TRACKBAR_MICRON_TICK_VALUE

            Case mConstants.eUNITS.Millimetre
                sngTickValue = _sngMAX_TRACKBAR_MILLIMETRE_TICK_VALUE

        End Select

        Return sngTickValue
    End Function
    ''' <summary>
    ''' Moves the trackbar that belongs to the named text box to the nearest step, clamping at its
    ''' maximum. An unknown name does nothing.
    ''' </summary>
    Private Sub UpdateTrackBar_Value(ByVal pstrTextBoxName As String)
        Dim sngTickValue As Single = GetTick_Units_Multiplier()
        Dim intValue As Integer
        Dim sngData As Single
        Dim strFormat As String

        Select Case pstrTextBoxName
            Case "txtW1"
                ' An empty field is treated as 0, so the conversion below always has a number.
                If txtW1.TextLength = 0 Then
                    txtW1.Text = "0"
                End If

                ' The implicit conversion from text to Single expects numeric text; the callers
                ' validate the fields first.
                sngData = txtW1.Text
                ' Rounds to the nearest step. For example, 12.4 mils / 0.2 = 62.
                intValue = CInt(sngData / sngTickValue)

                ' Only the upper bound is clamped. For example, 0.5 in / 0.004 = 125 exceeds 100,
                ' so the trackbar goes to 100 and the text is rewritten as 0.4 in the accuracy
                ' format.
                If (intValue > TrackBar_LowerTraceWidth.Maximum) Then
                    intValue = TrackBar_LowerTraceWidth.Maximum

                    strFormat = _trcEngine.GetNumberAccuracyFormat
                    txtW1.Text = Format(intValue * sngTickValue, strFormat)
                End If

                ' W1 belongs to the lower-width trackbar, as in its Scroll handler.
                TrackBar_LowerTraceWidth.Value = intValue

            Case "txtW2"
                If txtW2.TextLength = 0 Then
                    txtW2.Text = "0"
                End If

                sngData = txtW2.Text
                intValue = CInt(sngData / sngTickValue)

                If (intValue > TrackBar_UpperTraceWidth.Maximum) Then
                    intValue = TrackBar_UpperTraceWidth.Maximum

                    strFormat = _trcEngine.GetNumberAccuracyFormat
                    txtW2.Text = Format(intValue * sngTickValue, strFormat)
                End If

                TrackBar_UpperTraceWidth.Value = intValue

            Case "txtT1"
                If txtT1.TextLength = 0 Then
                    txtT1.Text = "0"
                End If

                sngData = txtT1.Text
                intValue = CInt(sngData / sngTickValue)

                If (intValue > TrackBar_TraceThickness.Maximum) Then
                    intValue = TrackBar_TraceThickness.Maximum

                    strFormat = _trcEngine.GetNumberAccuracyFormat
                    txtT1.Text = Format(intValue * sngTickValue, strFormat)
                End If

                TrackBar_TraceThickness.Value = intValue

            Case "txtLength"
                If txtLength.TextLength = 0 Then
                    txtLength.Text = "0"
                End If

                sngData = txtLength.Text
                intValue = CInt(sngData / sngTickValue)

                If (intValue > TrackBar_LineLength.Maximum) Then
                    intValue = TrackBar_LineLength.Maximum

                    strFormat = _trcEngine.GetNumberAccuracyFormat
                    txtLength.Text = Format(intValue * sngTickValue, strFormat)
                End If

                TrackBar_LineLength.Value = intValue

        End Select

    End Sub
    ''' <summary>
    ''' Runs after every key release in a parameter field, so results follow the typing. A dimension
    ''' field revalidates, moves its trackbar and recalculates everything, while the current field
    ''' only affects the voltage drop.
    ''' </summary>
    Private Sub ParamTextField_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLength.KeyUp, txtT1.KeyUp, txtW1.KeyUp, txtW2.KeyUp, txtCurrent.KeyUp
        Dim blnCalculate As Boolean = False

        Select Case CType(sender, TextBox).Name
            Case "txtW1"
                blnCalculate = True

            Case "txtW2"
                blnCalculate = True

            Case "txtT1"
                blnCalculate = True

            Case "txtLength"
                blnCalculate = True

            ' The current does not enter the resistance, so only the voltage drop is refreshed.
            Case "txtCurrent"
                blnCalculate = False

        End Select

        ' Validation can replace the text with 0, which the trackbar update then uses.
        If blnCalculate Then
            ValidateParameterValues()

            ' Set the value of all trackbars from the appropriate textboxes
            ' -------------------------------------------------------------
            UpdateTrackBar_Value(CType(sender, TextBox).Name)

            CalculateResistance()
        Else
            ' Calculate only the Voltage Drop
            ' -------------------------------
            CalculateVoltageDrop()

        End If

    End Sub
    ''' <summary>
    ''' Selects the whole field on mouse down so that new input can replace the old value.
    ''' </summary>
    Private Sub ParamTextField_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtLength.MouseDown, txtT1.MouseDown, txtW2.MouseDown, txtW1.MouseDown, txtCurrent.MouseDown
        CType(sender, TextBox).SelectAll()
    End Sub
    ''' <summary>
    ''' Opens the materials editor modally on the same engine object, so any edits act directly on
    ''' the shared collection. Afterwards the list is rebuilt and the previous selection is found
    ''' again by name.
    ''' </summary>
    Private Sub EditMaterials()
        ' The editor receives the engine object itself, not a separate set of materials.
        Dim frm As New frmGridMaterials(_trcEngine)
        Dim intSelectedMaterialIndex As Integer
        Dim sSelectedMaterial As String
        frm.StartPosition = FormStartPosition.CenterParent

        frm.ShowDialog()
        frm.Dispose()

        ' Get the index of the last selected material so that we can highlight it
        ' -----------------------------------------------------------------------
        sSelectedMaterial = ComboBox_Materials_Resistivity.SelectedItem.ToString
        ' The name is looked up in the collection as it stands after editing, so the highlighted
        ' index follows any reordering.
        intSelectedMaterialIndex = _trcEngine.GetMaterialIndex_ByMaterialname(sSelectedMaterial)

        ' Rebuilding raises SelectedIndexChanged, which redisplays and recalculates with the
        ' edited data.
        PopulateMaterialsComboBox(intSelectedMaterialIndex)
    End Sub
    ''' <summary>
    ''' Double-clicking the material picture is a second way to open the editor.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        EditMaterials()
    End Sub

    ''' <summary>
    ''' Shows the application-data path, which is the base of the folder where the config file is
    ''' saved on close.
    ''' </summary>
    Private Sub MenuItem_Debug_DisplayApplicationDataPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Debug_DisplayApplicationDataPath.Click
        Dim strMessage As String = "Calling --> 'Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)' "
        strMessage &= Chr(13) & Chr(10)
        strMessage &= Chr(13) & Chr(10)

        strMessage &= "Return : " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

        MsgBox(strMessage)

    End Sub
End Class
