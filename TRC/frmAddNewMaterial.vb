''' <summary>
''' Lets the user add a user-defined material to the engine's material collection by choosing one of
''' eleven generic images, typing a name and a resistivity, and pressing Add. The constructor fills
''' a list of small preview images from the engine, and one shared index into that list is moved by
''' the wrap-around arrow buttons and drawn by DisplayImage. btnAdd_Click first rejects a name that
''' already exists (ignoring case), then validates the resistivity, maps the same index to a
''' full-size bitmap and file name, and adds the new material. After a successful add it shows a
''' fading message centred on the form and resets the inputs for another entry, while a key filter
''' limits what can be typed as resistivity.
''' </summary>
Public Class frmAddNewMaterial
   'begin declarations----------------------------------------------------------------------------------
   Private _trcEngineRef As TRCEngine.CTRC_Engine
   ''' <summary>
   ''' Small label-free previews in a fixed order; position k here must match Case k in
   ''' btnAdd_Click, or the saved image will differ from the one shown.
   ''' </summary>
   Private _GenericMaterialImagesList As New ArrayList
   ''' <summary>
   ''' Index of the preview on screen, kept within 0 to Count - 1 by the arrow handlers and reset to
   ''' 0 after each add.
   ''' </summary>
   Private _intCurrentImageIndex As Integer = 0
   ''' <summary>
   ''' The localization assembly is loaded by name, and the resource manager below reads its string
   ''' table by key for every message and default name.
   ''' </summary>
   Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
   Dim _locStringResource As System.Resources.ResourceManager = New Resources.ResourceManager("LocalizationResource.TRCStrings", _myResources)
   'end declarations------------------------------------------------------------------------------------


   'begin methods---------------------------------------------------------------------------------------
   Public Sub New(ByRef pTRCE As TRCEngine.CTRC_Engine)
      ' This call is required by the Windows Form Designer.
      InitializeComponent()

      ' The engine supplies both the image set and the collection that new materials are added to.
      _trcEngineRef = pTRCE

      ' Adding in this order makes index 0 the first generic image, which is the order the Select
      ' Case in btnAdd_Click assumes.
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic01_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic02_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic03_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic04_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic05_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic06_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic07_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic08_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic09_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic10_Small_NoLabel)
      _GenericMaterialImagesList.Add(_trcEngineRef.MaterialImages.Generic11_Small_NoLabel)

      ' Shows the first preview with the label "1 / 11" before the form appears.
      DisplayImage()
   End Sub
   ''' <summary>
   ''' Wraps at the start, so with eleven images pressing left at index 0 moves to index 10.
   ''' </summary>
   Private Sub btnLeftArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeftArrow.Click
      If _intCurrentImageIndex > 0 Then
         _intCurrentImageIndex -= 1
      ElseIf _intCurrentImageIndex = 0 Then
         _intCurrentImageIndex = _GenericMaterialImagesList.Count - 1
      End If
      DisplayImage()
   End Sub
   ''' <summary>
   ''' Wraps at the end, so pressing right at index 10 moves back to index 0.
   ''' </summary>
   Private Sub btnRightArrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRightArrow.Click
      If _intCurrentImageIndex < _GenericMaterialImagesList.Count - 1 Then

         _intCurrentImageIndex += 1

      ElseIf _intCurrentImageIndex = _GenericMaterialImagesList.Count - 1 Then

         _intCurrentImageIndex = 0

      End If
      DisplayImage()
   End Sub
   ''' <summary>
   ''' The label is 1-based, so index 4 is shown as "5 / 11".
   ''' </summary>
   Private Sub DisplayImage()
      PictureBox_MaterialImages.Image = _GenericMaterialImagesList.Item(_intCurrentImageIndex)
      lblImageCount.Text = CStr(_intCurrentImageIndex + 1) & " / " & _GenericMaterialImagesList.Count
   End Sub
   ''' <summary>
   ''' Closes without adding anything, but materials added earlier in this session stay in the
   ''' engine collection.
   ''' </summary>
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.Close()
   End Sub
   ''' <summary>
   ''' Returns True for characters to reject and False for digits, backspace, comma, period, Ctrl+C,
   ''' E, e, minus and Enter (13); for example 'x' (120) returns True and is dropped. Only typed
   ''' keys are filtered, so pasted text is checked later by IsNumeric.
   ''' </summary>
   Private Function TrapKey_Resistivity(ByVal a_CharCode As Integer) As Boolean
      Dim lBoolTrapKey_Resistivity As Boolean = False

      ' trap valid characters ( numeric = [48 -- 57], backspace = 8, comma = 44, decimal point(period) = 46, ctrl+c = 3, E = 69, e = 101, minus = 45 )
      If (((a_CharCode >= 48) And (a_CharCode <= 57)) OrElse (a_CharCode = 8) OrElse (a_CharCode = 44) OrElse (a_CharCode = 46) OrElse (a_CharCode = 3) OrElse (a_CharCode = 69) OrElse (a_CharCode = 101) OrElse (a_CharCode = 45)) Then

         lBoolTrapKey_Resistivity = False


      ElseIf (a_CharCode = 13) Then

         lBoolTrapKey_Resistivity = False

      Else

         ' incorrect char
         lBoolTrapKey_Resistivity = True

      End If

      Return lBoolTrapKey_Resistivity

   End Function
   Private Sub txtMaterialResistivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialResistivity.KeyPress
      ' A True result from TrapKey_Resistivity sets Handled, which drops the character before the
      ' box sees it.
      e.Handled = TrapKey_Resistivity(AscW(e.KeyChar))
   End Sub
   ''' <summary>
   ''' The name check comes first, then resistivity validation, then building the material, so a
   ''' duplicate name is reported even when the resistivity is also invalid.
   ''' </summary>
   Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
      ' An empty name is checked as the unknown-material name it becomes.
      If CheckMaterialNameAlreadyExists(If(txtMaterialName.TextLength = 0, _locStringResource.GetString("_STR_MATERIAL_UNKNOWN"), txtMaterialName.Text)) = False Then

         ' Besides checking resistivity, this fills an empty name with the unknown-material
         ' string, so the name passed to the constructor below is never empty.
         If ValidateNameResistivityValue() = True Then

            Dim loBmp As Bitmap = Nothing
            Dim MSG_Form As frmFadeMsgBox
            Dim loNewMaterial As TRCEngine.CMaterial
            Dim lstrImageFileName As String = ""

            ' create a new material
            Select Case _intCurrentImageIndex

               ' Each case pairs the full-size bitmap with its file name; an index outside 0 to 10
               ' would leave loBmp as Nothing and the file name empty.
               Case Is = 0
                  loBmp = _trcEngineRef.MaterialImages.Generic01
                  lstrImageFileName = "generic01.png"
               Case Is = 1
                  loBmp = _trcEngineRef.MaterialImages.Generic02
                  lstrImageFileName = "generic02.png"
               Case Is = 2
                  loBmp = _trcEngineRef.MaterialImages.Generic03
                  lstrImageFileName = "generic03.png"
               Case Is = 3
                  loBmp = _trcEngineRef.MaterialImages.Generic04
                  lstrImageFileName = "generic04.png"
               Case Is = 4
                  loBmp = _trcEngineRef.MaterialImages.Generic05
                  lstrImageFileName = "generic05.png"
               Case Is = 5
                  loBmp = _trcEngineRef.MaterialImages.Generic06
                  lstrImageFileName = "generic06.png"
               Case Is = 6
                  loBmp = _trcEngineRef.MaterialImages.Generic07
                  lstrImageFileName = "generic07.png"
               Case Is = 7
                  loBmp = _trcEngineRef.MaterialImages.Generic08
                  lstrImageFileName = "generic08.png"
               Case Is = 8
                  loBmp = _trcEngineRef.MaterialImages.Generic09
                  lstrImageFileName = "generic09.png"
               Case Is = 9
                  loBmp = _trcEngineRef.MaterialImages.Generic10
                  lstrImageFileName = "generic10.png"
               Case Is = 10
                  loBmp = _trcEngineRef.MaterialImages.Generic11
                  lstrImageFileName = "generic11.png"

            End Select

            ' The resistivity text has already passed IsNumeric, so the conversion to Single
            ' succeeds; the material is marked user-defined and the last four arguments are passed
            ' as zeros.
            loNewMaterial = New TRCEngine.CMaterial(txtMaterialName.Text, CType(txtMaterialResistivity.Text, Single), loBmp, lstrImageFileName, TRCEngine.mConstants.eMATERIALTYPE.USER_DEFINED, 0, 0, 0, 0)
            ' Once added here, the material is seen by later duplicate-name checks, so pressing
            ' Add twice with the same name reports that it already exists.
            _trcEngineRef.MaterialCollection.Add(loNewMaterial)

            ' display message
            MSG_Form = New frmFadeMsgBox(_locStringResource.GetString("_STR_MATERIAL_ADDED"))

            MSG_Form.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            MSG_Form.StartPosition = FormStartPosition.Manual
            ' Centres the message on this form; for example, a form at (100,100) sized 400x300 and
            ' a message sized 200x100 give (200,200).
            MSG_Form.Location = New Point(CInt(Me.Location.X + (Me.Width / 2) - (MSG_Form.Width / 2)), CInt(Me.Location.Y + (Me.Height / 2) - (MSG_Form.Height / 2)))
            ' Shown without blocking and owned by this form, so the user can keep entering
            ' materials while it fades.
            MSG_Form.Show(Me)


            ' clear controls
            txtMaterialName.Text = ""
            txtMaterialResistivity.Text = ""
            ' Returns the picker to the first image and redraws the preview and its counter.
            _intCurrentImageIndex = 0
            DisplayImage()

         Else
            MsgBox(_locStringResource.GetString("_STR_RESISTIVITY_VALUE_INVALID"), MsgBoxStyle.Information)
         End If
      Else
         ' Shown when the name matches an existing material; the name is then selected so typing
         ' replaces it.
         MsgBox(_locStringResource.GetString("_STR_MATERIAL_NAME_ALREADY_EXISTS"), MsgBoxStyle.Information)

         'select material name text
         txtMaterialName.Focus()
         txtMaterialName.SelectAll()


      End If


   End Sub
   ''' <summary>
   ''' Scans the whole collection and compares upper-cased names, so "Copper" matches "COPPER"; the
   ''' scan stops at the first match.
   ''' </summary>
   Private Function CheckMaterialNameAlreadyExists(ByVal pstrname As String) As Boolean
      'Return True if material name already exists

      Dim lBoolCheckMaterialNameAlreadyExists As Boolean = False
      For Each loMaterial As TRCEngine.CMaterial In _trcEngineRef.MaterialCollection
         If loMaterial.MaterialName.ToUpper = pstrname.ToUpper Then
            lBoolCheckMaterialNameAlreadyExists = True
            Exit For
         End If
      Next
      Return lBoolCheckMaterialNameAlreadyExists
   End Function
   ''' <summary>
   ''' Only the resistivity decides the result, but the empty-name fill below is a side effect that
   ''' btnAdd_Click relies on.
   ''' </summary>
   Private Function ValidateNameResistivityValue() As Boolean
      Dim lBoolResistivityValueOK As Boolean = True

      ' if resistivity is not numeric
      If Not IsNumeric(txtMaterialResistivity.Text) Then
         lBoolResistivityValueOK = False
      End If

      ' This runs after the name check in btnAdd_Click, which checks an empty name as the
      ' localized unknown-material name it becomes here.
      If txtMaterialName.TextLength = 0 Then txtMaterialName.Text = _locStringResource.GetString("_STR_MATERIAL_UNKNOWN")


      ' False here means only that the resistivity text is not numeric.
      Return lBoolResistivityValueOK
   End Function
   'end methods-----------------------------------------------------------------------------------------

   'begin events----------------------------------------------------------------------------------------
   Private Sub frmAddNewMaterial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

   End Sub
   'end events------------------------------------------------------------------------------------------


End Class
