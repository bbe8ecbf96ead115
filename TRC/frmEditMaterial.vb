' Edits one entry of the engine's material collection, chosen by index, in a dialog. The
' constructor fills a list of eleven small generic images, copies the name and resistivity into
' the text boxes and picks the starting image. Default materials get a fixed image from their
' localized name and a locked name box. Other materials get the index looked up from their stored
' image name. DisplayImage shows the chosen image and, for non-default materials, arrows and a
' counter that the arrow handlers page through. OK validates, writes the resistivity back and, for
' user-defined materials, also the name, the full-size image and the image file name.
Option Strict On
Option Explicit On

Imports TRCEngine.mConstants

Public Class frmEditMaterial
    Private _trcEngineRef As TRCEngine.CTRC_Engine
    ''' <summary>
    ''' Small unlabeled previews in a fixed order, where position n pairs with Generic(n+1) in
    ''' btnOK_Click and with the file name generic(n+1).png, so any change must keep all three in
    ''' step.
    ''' </summary>
    Private _GenericMaterialImagesList As New ArrayList
    ''' <summary>
    ''' Zero-based position in _GenericMaterialImagesList of the shown image, which is also the one
    ''' saved on OK for user-defined materials.
    ''' </summary>
    Private _intCurrentImageIndex As Integer = 0
    Private _intMaterialIndex As Integer
    Private ReadOnly _myResources As System.Reflection.Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    ''' <summary>
    ''' Serves both the message texts and the localized default material names that the constructor
    ''' matches against.
    ''' </summary>
    Private _locStringResource As New System.Resources.ResourceManager("LocalizationResource.TRCStrings", _myResources)

    Public Sub New(ByRef pTRCE As TRCEngine.CTRC_Engine, ByVal pintMaterialIndex As Integer)

        InitializeComponent()
        Me._trcEngineRef = pTRCE
        Me._intMaterialIndex = pintMaterialIndex

        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic01_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic02_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic03_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic04_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic05_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic06_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic07_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic08_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic09_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic10_Small_NoLabel)
        Me._GenericMaterialImagesList.Add(Me._trcEngineRef.MaterialImages.Generic11_Small_NoLabel)

        ' The text boxes start from the stored values, and nothing is written back unless OK
        ' succeeds.
        Me.txtMaterialName.Text = Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).MaterialName
        Me.txtMaterialResistivity.Text = CStr(Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).Resistivity)


        If Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).Type = eMATERIALTYPE.DEFAULT_MATERIAL Then
            Me.txtMaterialName.Enabled = False
            ' Default materials are identified by their name in the current language, and a name
            ' matching none of the seven leaves the index at 0, so the first image shows.
            Select Case Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).MaterialName
                Case Me._locStringResource.GetString("_STR_MATERIAL_ALUMINIUM")
                    Me._intCurrentImageIndex = 0
                Case Me._locStringResource.GetString("_STR_MATERIAL_COPPER")
                    Me._intCurrentImageIndex = 1
                Case Me._locStringResource.GetString("_STR_MATERIAL_GOLD")
                    Me._intCurrentImageIndex = 2
                Case Me._locStringResource.GetString("_STR_MATERIAL_LEAD")
                    Me._intCurrentImageIndex = 3
                Case Me._locStringResource.GetString("_STR_MATERIAL_NICKEL")
                    Me._intCurrentImageIndex = 4
                Case Me._locStringResource.GetString("_STR_MATERIAL_SILVER")
                    Me._intCurrentImageIndex = 5
                Case Me._locStringResource.GetString("_STR_MATERIAL_TIN")
                    Me._intCurrentImageIndex = 6
            End Select

        Else
            Me.txtMaterialName.Enabled = True
            ' The engine maps the stored image file name back to a position in the generic list.
            Me._intCurrentImageIndex = Me._trcEngineRef.MaterialImages.GetGenericImageIndex_From_ImageName(Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).MaterialImageName)
        End If

        ' Must run after the index is set, since it reads it and also sets the arrow state.
        Me.DisplayImage()
    End Sub

    Private Sub DisplayImage()
        ' The index must lie within 0 to 10 or the list lookup throws.
        Me.PictureBox_MaterialImages.Image = CType(Me._GenericMaterialImagesList.Item(Me._intCurrentImageIndex), Image)
        If Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).Type = eMATERIALTYPE.DEFAULT_MATERIAL Then
            Me.btnLeftArrow.Enabled = False
            Me.btnRightArrow.Enabled = False
            Me.btnLeftArrow.Visible = False
            Me.btnRightArrow.Visible = False
            Me.lblImageCount.Text = ""
        Else
            Me.btnLeftArrow.Enabled = True
            Me.btnRightArrow.Enabled = True
            Me.btnLeftArrow.Visible = True
            Me.btnRightArrow.Visible = True
            ' Shown one-based, for example index 2 gives "3 / 11".
            Me.lblImageCount.Text = CStr(Me._intCurrentImageIndex + 1) & " / " & CStr(Me._GenericMaterialImagesList.Count)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the key should be discarded. Digits 48 to 57, backspace 8, comma 44,
    ''' period 46, Ctrl+C 3, E/e 69/101 and minus 45 pass. This allows input such as "-1,5e-8".
    ''' </summary>
    Private Function TrapKey_Resistivity(ByVal a_CharCode As Integer) As Boolean
        Dim blnRetVal As Boolean = False


        If (a_CharCode >= 48 And a_CharCode <= 57) OrElse a_CharCode = 8 OrElse a_CharCode = 44 _
            OrElse a_CharCode = 46 OrElse a_CharCode = 3 OrElse a_CharCode = 69 OrElse a_CharCode = 101 OrElse a_CharCode = 45 Then

            blnRetVal = False

        Else
            'Filter Enter key
            If a_CharCode = 13 Then
                blnRetVal = False
            Else
                ' Returning True sets Handled, so the TextBox drops the character. The filter does
                ' not check order, so text such as "1-e" can still be typed and is rejected on OK.
                blnRetVal = True
            End If


        End If

        Return blnRetVal

    End Function

    Private Sub txtMaterialResistivity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaterialResistivity.KeyPress
        e.Handled = Me.TrapKey_Resistivity(AscW(e.KeyChar))
    End Sub

    Private Function ValidateNameResistivityValue() As Boolean
        Dim blnRetVal As Boolean = True


        ' IsNumeric reads the text with the current culture, so whether the comma or the period
        ' counts as the decimal separator depends on regional settings.
        If Not IsNumeric(Me.txtMaterialResistivity.Text) Then blnRetVal = False

        ' The empty name is replaced even when the method returns False, so a failed OK still
        ' changes the name box.
        If Me.txtMaterialName.TextLength = 0 Then
            Me.txtMaterialName.Text = Me._locStringResource.GetString("_STR_MATERIAL_UNKNOWN")
        End If

        Return blnRetVal
    End Function

    Private Sub frmEditMaterial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Me.ValidateNameResistivityValue Then
            ' Resistivity is written for every material type, default ones included, and CSng
            ' parses with the same culture as IsNumeric above.
            Me._trcEngineRef.MaterialCollection(Me._intMaterialIndex).Resistivity = CSng(Me.txtMaterialResistivity.Text)
            ' Name and image are written only for USER_DEFINED, so default materials keep theirs.
            If Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).Type = eMATERIALTYPE.USER_DEFINED Then
                Me._trcEngineRef.MaterialCollection(Me._intMaterialIndex).MaterialName = Me.txtMaterialName.Text
                Dim bmpMaterialImage As Bitmap = Nothing

                ' Maps the preview position to the full-size image with the same number, and an
                ' index outside 0 to 10 leaves the image as Nothing.
                Select Case Me._intCurrentImageIndex
                    Case 0
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic01
                    Case 1
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic02
                    Case 2
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic03
                    Case 3
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic04
                    Case 4
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic05
                    Case 5
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic06
                    Case 6
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic07
                    Case 7
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic08
                    Case 8
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic09
                    Case 9
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic10
                    Case 10
                        bmpMaterialImage = Me._trcEngineRef.MaterialImages.Generic11

                End Select

                Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).MaterialImage = bmpMaterialImage
                ' The file name is built from the one-based number, for example index 4 gives
                ' "generic05.png", matching the name the constructor maps back.
                Me._trcEngineRef.MaterialCollection.Item(Me._intMaterialIndex).MaterialImageName = "generic" & (Me._intCurrentImageIndex + 1).ToString("00") & ".png"
            End If

            ' The dialog closes only on success, while an invalid value keeps it open after the
            ' message.
            Me.Close()
        Else
            MsgBox(Me._locStringResource.GetString("_STR_RESISTIVITY_VALUE_INVALID"), MsgBoxStyle.Information)
        End If
    End Sub


    Private Sub btnLeftArrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLeftArrow.Click
        ' Stops at the first image instead of wrapping.
        If Me._intCurrentImageIndex > 0 Then
            Me._intCurrentImageIndex = Me._intCurrentImageIndex - 1
        End If
        Me.DisplayImage()
    End Sub

    Private Sub btnRightArrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRightArrow.Click
        ' Stops at the last image instead of wrapping.
        If Me._intCurrentImageIndex < (Me._GenericMaterialImagesList.Count - 1) Then
            Me._intCurrentImageIndex = Me._intCurrentImageIndex + 1
        End If
        Me.DisplayImage()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without writing anything, since all changes are applied only in btnOK_Click.
        Me.Close()
    End Sub
End Class
