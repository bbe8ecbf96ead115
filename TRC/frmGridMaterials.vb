' Lists the engine's material collection in a grid and lets the user add, edit or remove materials
' by button, context menu or double-click, all routed to three shared helpers. Each helper works
' through the engine reference given to the constructor, then rebinds the grid so it shows the
' collection's current contents. Edit and remove act on the first selected row only, found by the
' name in its first cell. Default-type materials cannot be removed.
Imports System.Resources
Imports System.Reflection
Imports TRCEngine

Public Class frmGridMaterials

    Private _trcEngineRef As CTRC_Engine
    ''' <summary>
    ''' Loaded by name when the form is created; the manager below reads localized strings, such as
    ''' the default-material warning, from its TRCStrings resources.
    ''' </summary>
    Private ReadOnly _myResources As Assembly = System.Reflection.Assembly.Load("LocalizationResource")
    Private _locStringResource As New ResourceManager("LocalizationResource.TRCStrings", _myResources)

    ''' <summary>
    ''' Binds the grid straight to the engine's material collection, so grid rows are the
    ''' collection's items in stored order.
    ''' </summary>
    Public Sub New(ByRef trcE As CTRC_Engine)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _trcEngineRef = trcE
        DataGridView_Materials.DataSource = _trcEngineRef.MaterialCollection
    End Sub

    Private Sub frmGridMaterials_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridView_Materials_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView_Materials.DoubleClick
        Edit_Material()
    End Sub

    ''' <summary>
    ''' A right-click on a cell makes sure that row is selected, replacing any selection that
    ''' excluded it, so the context menu acts on it. A right-click elsewhere clears the selection
    ''' and disables the menu. A left-click outside the cells clears the selection, leaving edit and
    ''' remove with nothing to act on.
    ''' </summary>
    Private Sub DataGridView_Materials_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView_Materials.MouseDown
        If e.Button = MouseButtons.Right Then
            Me.ContextMenuStrip_Materials.Enabled = True
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                If Not Me.DataGridView_Materials.Rows(hti.RowIndex).Selected Then
                    Me.DataGridView_Materials.ClearSelection()
                    Me.DataGridView_Materials.Rows(hti.RowIndex).Selected = True
                End If
            Else
                Me.DataGridView_Materials.ClearSelection()
                Me.ContextMenuStrip_Materials.Enabled = False
            End If

        ElseIf e.Button = MouseButtons.Left Then
            Dim hti As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell Then
                If Me.DataGridView_Materials.RowCount = 0 Then Exit Sub
            Else
                Me.DataGridView_Materials.ClearSelection()
            End If

        End If
    End Sub

    Private Sub MenuItem_AddNewMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_AddNewMaterial.Click
        Add_Material()
    End Sub
    Private Sub MenuItem_EditMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_EditMaterial.Click
        Edit_Material()
    End Sub
    Private Sub MenuItem_DeleteMaterial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_DeleteMaterial.Click
        Remove_Material()
    End Sub

    Private Sub Add_Material()
        Dim newMatForm As frmAddNewMaterial = New frmAddNewMaterial(_trcEngineRef)
        newMatForm.StartPosition = FormStartPosition.CenterParent
        newMatForm.ShowDialog()
        ' Setting DataSource to Nothing and back makes the grid rebuild its rows from the
        ' collection, so the dialog's changes appear; suspending layout avoids redrawing between
        ' the two steps.
        Me.DataGridView_Materials.SuspendLayout()
        Me.DataGridView_Materials.DataSource = Nothing
        Me.DataGridView_Materials.DataSource = _trcEngineRef.MaterialCollection
        Me.DataGridView_Materials.ResumeLayout()
        ' Selects the first cell of the last row, where an appended material is listed.
        Dim last_row As Integer = Me.DataGridView_Materials.RowCount - 1
        Me.DataGridView_Materials.Rows(last_row).Cells(0).Selected = True
    End Sub

    Private Sub Remove_Material()
        Dim id As Integer
        If DataGridView_Materials.SelectedRows.Count > 0 Then
            ' The loop exits after one pass, so only SelectedRows(0) is used; column 0 must hold
            ' the material name for the lookup.
            For i As Integer = 0 To DataGridView_Materials.SelectedRows.Count - 1
                Dim Materialname As String = DataGridView_Materials.SelectedRows(i).Cells(0).Value
                id = _trcEngineRef.GetMaterialIndex_ByMaterialname(Materialname)
                Exit For
            Next
            ' Only a non-negative index from the lookup is acted on.
            If id > -1 Then
                ' A built-in default material is never removed.
                If _trcEngineRef.MaterialCollection.Item(id).Type = eMATERIALTYPE.DEFAULT_MATERIAL Then
                    MsgBox(_locStringResource.GetString("_STR_CANNOT_REMOVE_DEFAULT_MATERIALS"), MsgBoxStyle.Information)
                Else
                    ' Removes by index from the bound collection, then rebinds so the deleted row
                    ' disappears.
                    _trcEngineRef.MaterialCollection.RemoveAt(id)
                    Me.DataGridView_Materials.SuspendLayout()
                    Me.DataGridView_Materials.DataSource = Nothing
                    Me.DataGridView_Materials.DataSource = _trcEngineRef.MaterialCollection
                    Me.DataGridView_Materials.ResumeLayout()
                End If
            End If
        End If
    End Sub

    Private Sub Edit_Material()
        Dim id As Integer
        If DataGridView_Materials.SelectedRows.Count > 0 Then
            For i As Integer = 0 To DataGridView_Materials.SelectedRows.Count - 1
                Dim Materialname As String = DataGridView_Materials.SelectedRows(i).Cells(0).Value
                id = _trcEngineRef.GetMaterialIndex_ByMaterialname(Materialname)
                Exit For
            Next
            If id > -1 Then
                ' The dialog receives the engine and index and edits that entry; it is disposed
                ' explicitly because a form shown with ShowDialog is not disposed on close.
                Dim EditMatForm As New frmEditMaterial(_trcEngineRef, id)
                EditMatForm.StartPosition = FormStartPosition.CenterParent
                EditMatForm.ShowDialog()
                EditMatForm.Dispose()
                Me.DataGridView_Materials.SuspendLayout()
                Me.DataGridView_Materials.DataSource = Nothing
                Me.DataGridView_Materials.DataSource = _trcEngineRef.MaterialCollection
                Me.DataGridView_Materials.ResumeLayout()
                ' As in Add_Material, the last row's first cell is selected after rebinding,
                ' whichever row was edited.
                Dim last_row As Integer = Me.DataGridView_Materials.RowCount - 1
                Me.DataGridView_Materials.Rows(last_row).Cells(0).Selected = True
            End If
        End If
    End Sub

    Private Sub Button_Add_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add_Material.Click
        Add_Material()
    End Sub

    Private Sub Button_Remove_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Remove_Material.Click
        Remove_Material()
    End Sub

    Private Sub Button_Edit_Material_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Edit_Material.Click
        Edit_Material()
    End Sub
End Class
