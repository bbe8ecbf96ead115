''' <summary>
''' The materials editor, opened from the main window's Tools menu, with its add and edit dialogs.
''' </summary>
Public Class MaterialsEditorTests
    Implements IDisposable

    ''' <summary>
    ''' The main window for one test; xUnit builds a new instance of this class for each test, so
    ''' every test starts a fresh window and Dispose closes it.
    ''' </summary>
    Private _main As TRC.frmMain

    Public Sub New()
        ' Writes a config that holds the defaults plus a user-defined Brass with picture
        ' generic02.png, before the window starts and reads it. The grid therefore starts with 8
        ' rows: 7 defaults and Brass.
        SeedUserMaterial("Brass", "generic02.png")
        ' StartupTests shows that the four numbers end up in the config as Copper's W1, W2, T1 and
        ' LENGTH.
        _main = StartMain("NOSPLASH", "MILS", "10", "10", "1.4", "6000")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Skips Close when the window is already disposed.
        If Not _main.IsDisposed Then _main.Close()
    End Sub

    <Fact>
    Public Sub Add_RefusesADuplicateNameAndABadResistivity_AndAddsANewMaterial()
        InEditor(_main, Sub(grid)
                     ' "COPPER" is refused although the default is spelled "Copper", so the name
                     ' check ignores case.
                     Assert.Equal({Text("_STR_MATERIAL_NAME_ALREADY_EXISTS")}, AddMaterial(grid, "COPPER", "1e-8", 0))
                     ' "5.9e-" has no exponent digits and is refused. The next line checks that
                     ' neither refused attempt added a row.
                     Assert.Equal({Text("_STR_RESISTIVITY_VALUE_INVALID")}, AddMaterial(grid, "Zinc", "5.9e-", 0))
                     Assert.Equal(8, Rows(grid).Count)
                     ' Two right steps move the new material's picture two places along before it
                     ' is added.
                     Assert.Equal({Text("_STR_MATERIAL_ADDED")}, AddMaterial(grid, "Zinc", "5.9e-8", 2))
                     ' Rows formats the resistivity through CSng, so the typed "5.9e-8" comes back
                     ' as "5.9E-08". The new row is the last one.
                     Assert.Equal("Zinc 5.9E-08", Rows(grid).Last())
                 End Sub)
        Dim combo As ComboBox = Find(Of ComboBox)(_main, "ComboBox_Materials_Resistivity")
        ' The main window's list now holds the 8 earlier materials plus Zinc, and its selection
        ' stays on Copper.
        Assert.Equal(9, combo.Items.Count)
        Assert.Equal("Copper", combo.SelectedItem)
        combo.SelectedItem = "Zinc"
        Assert.Equal("5.9E-08 Ωm", Find(Of Label)(_main, "lblResistivity").Text)
    End Sub

    <Fact>
    Public Sub Edit_ChangesTheNameResistivityAndPictureOfAUserMaterial_AndOnlyTheResistivityOfADefault()
        ' Collects the picture counter from the two times Brass is opened, so the picture change
        ' can be checked after the editor closes.
        Dim counts As New List(Of String)
        InEditor(_main, Sub(grid)
                     SelectRow(grid, "Brass")
                     ' Registered before the click that opens the modal dialog; its timer then
                     ' ticks inside that dialog's loop.
                     WhenOpen(Of TRC.frmEditMaterial)(Sub(dialog)
                                                          ' The seeded generic02.png shows "2 / 11". One right
                                                          ' step makes it "3 / 11", and the second opening
                                                          ' reads that value back.
                                                          counts.Add(Find(Of Label)(dialog, "lblImageCount").Text)
                                                          Find(Of Button)(dialog, "btnRightArrow").PerformClick()
                                                          Find(Of TextBox)(dialog, "txtMaterialName").Text = "Red brass"
                                                          Dim rho As TextBox = Find(Of TextBox)(dialog, "txtMaterialResistivity")
                                                          rho.Text = ""
                                                          ' The KeyPress handler refuses the "x", so only
                                                          ' "7e-8" reaches the box.
                                                          Assert.Equal("7e-8", TypeKeys(rho, "7xe-8"))
                                                          Find(Of Button)(dialog, "btnOK").PerformClick()
                                                      End Sub)
                     Find(Of Button)(grid, "Button_Edit_Material").PerformClick()
                     Assert.Contains("Red brass 7E-08", Rows(grid))

                     SelectRow(grid, "Red brass")
                     WhenOpen(Of TRC.frmEditMaterial)(Sub(dialog)
                                                          counts.Add(Find(Of Label)(dialog, "lblImageCount").Text)
                                                          dialog.Close()
                                                      End Sub)
                     ' The grid's right-click menu opens the same edit dialog as the Edit button.
                     MenuItem(Find(Of DataGridView)(grid, "DataGridView_Materials"), "MenuItem_EditMaterial").PerformClick()

                     SelectRow(grid, "Copper")
                     WhenOpen(Of TRC.frmEditMaterial)(Sub(dialog)
                                                          Assert.False(Find(Of TextBox)(dialog, "txtMaterialName").Enabled)
                                                          Assert.False(Find(Of Button)(dialog, "btnRightArrow").Visible)
                                                          Find(Of TextBox)(dialog, "txtMaterialName").Text = "Copper 2"
                                                          Find(Of TextBox)(dialog, "txtMaterialResistivity").Text = "1.7e-8"
                                                          Find(Of Button)(dialog, "btnOK").PerformClick()
                                                      End Sub)
                     Find(Of Button)(grid, "Button_Edit_Material").PerformClick()
                     Assert.Contains("Copper 1.7E-08", Rows(grid))
                 End Sub)
        Assert.Equal({"2 / 11", "3 / 11"}, counts)
        ' Copper is still selected on the main window, so its label shows the edited resistivity.
        Assert.Equal("1.7E-08 Ωm", Find(Of Label)(_main, "lblResistivity").Text)
    End Sub

    <Fact>
    Public Sub Delete_RefusesADefaultMaterial_AndRemovesAUserMaterial()
        InEditor(_main, Sub(grid)
                     SelectRow(grid, "Gold")
                     Using boxes As New MessageBoxes
                         ' Gold is a default material. MessageBoxes answers the refusal box and
                         ' keeps its text.
                         Find(Of Button)(grid, "Button_Remove_Material").PerformClick()
                         Assert.Equal({Text("_STR_CANNOT_REMOVE_DEFAULT_MATERIALS")}, boxes.Texts)
                     End Using
                     Assert.Equal(8, Rows(grid).Count)

                     ' A right-click outside the rows disables the menu; on a row it selects the row for the menu.
                     Dim view As DataGridView = Find(Of DataGridView)(grid, "DataGridView_Materials")
                     ' Right-clicks 5 pixels in from the view's bottom-right corner.
                     Raise(view, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, view.Width - 5, view.Height - 5, 0))
                     Assert.False(view.ContextMenuStrip.Enabled)
                     ' Finds Brass by name rather than by position, because the earlier row order
                     ' is not fixed here.
                     Dim brass As Integer = view.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "Brass").Index
                     Dim cell As Rectangle = view.GetCellDisplayRectangle(0, brass, False)
                     ' Clicks 5 pixels inside Brass's first cell, so the click lands on that row.
                     Raise(view, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, cell.X + 5, cell.Y + 5, 0))
                     Assert.True(view.ContextMenuStrip.Enabled)
                     Assert.True(view.Rows(brass).Selected)
                     ' Brass is user-defined, so it is removed without a refusal box, leaving 7
                     ' rows.
                     MenuItem(view, "MenuItem_DeleteMaterial").PerformClick()
                     Assert.DoesNotContain(Rows(grid), Function(r) r.StartsWith("Brass"))
                     Assert.Equal(7, Rows(grid).Count)
                 End Sub)
        ' The main window's list loses Brass too, going from 8 to 7.
        Assert.Equal(7, Find(Of ComboBox)(_main, "ComboBox_Materials_Resistivity").Items.Count)
    End Sub
End Class
