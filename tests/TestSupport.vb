Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the main window opened as the My application opens it, controls found by
''' name, keys and scrolls raised on controls, and dialogs answered from a timer of the test's
''' thread, which also ticks inside a modal dialog's loop.
''' </summary>
Public Module TestSupport
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private Const HiddenShared As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
    Private _dialogFailure As Exception
    Private ReadOnly _dialogs As New List(Of Form)

    Public ReadOnly ConfigFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ExampleVendor", "TRC", "trcconfig.cfg")
    Public ReadOnly TrcExe As String = GetType(TRC.frmMain).Assembly.Location
    Private ReadOnly _strings As New Resources.ResourceManager("LocalizationResource.TRCStrings", Assembly.Load("LocalizationResource"))

    Public Function Text(ByVal key As String) As String
        Return _strings.GetString(key)
    End Function

    Public Sub DeleteConfig()
        If File.Exists(ConfigFile) Then File.Delete(ConfigFile)
    End Sub

    ''' <summary>
    ''' Opens the main window through My.Forms, as MyApplication.OnCreateMainForm does, with these
    ''' command-line arguments. My.Application describes the entry assembly, here the test runner,
    ''' so its information is pointed at TRC.exe.
    ''' </summary>
    Public Function StartMain(ParamArray args() As String) As TRC.frmMain
        Dim project As Type = GetType(TRC.frmMain).Assembly.GetType("TRC.My.MyProject")
        Dim app As Object = project.GetProperty("Application", HiddenShared).GetValue(Nothing)
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", Hidden).SetValue(app, New ReadOnlyCollection(Of String)(args))
        GetType(ApplicationBase).GetFields(Hidden).First(Function(f) f.FieldType Is GetType(AssemblyInfo)).SetValue(app, New AssemblyInfo(GetType(TRC.frmMain).Assembly))
        Dim forms As Object = project.GetProperty("Forms", HiddenShared).GetValue(Nothing)
        Dim main As TRC.frmMain = CType(forms.GetType().GetProperty("frmMain").GetValue(forms), TRC.frmMain)
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>A menu item of the form's menu bar or of a control's right-click menu.</summary>
    Public Function MenuItem(ByVal owner As Control, ByVal name As String) As ToolStripMenuItem
        Dim strips As IEnumerable(Of ToolStrip) = owner.Controls.OfType(Of MenuStrip)()
        If owner.ContextMenuStrip IsNot Nothing Then strips = strips.Concat({owner.ContextMenuStrip})
        Dim items As List(Of ToolStripItem) = strips.SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).ToList()
        Do Until items.Any(Function(i) i.Name = name)
            items = items.OfType(Of ToolStripMenuItem)().SelectMany(Function(i) i.DropDownItems.Cast(Of ToolStripItem)()).ToList()
        Loop
        Return CType(items.First(Function(i) i.Name = name), ToolStripMenuItem)
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as Windows Forms does.</summary>
    Public Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Hidden, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' Types each character as the keyboard does: KeyPress, the character if it was let through,
    ''' then KeyUp. Returns the characters that got in.
    ''' </summary>
    Public Function TypeKeys(ByVal box As TextBox, ByVal keys As String) As String
        Dim accepted As String = ""
        For Each ch As Char In keys
            Dim press As New KeyPressEventArgs(ch)
            Raise(box, "OnKeyPress", press)
            If Not press.Handled Then
                box.Text &= ch
                accepted &= ch
            End If
            Raise(box, "OnKeyUp", New KeyEventArgs(Windows.Forms.Keys.None))
        Next
        Return accepted
    End Function

    ''' <summary>Replaces a field's text as the user does, by selecting all and typing over it.</summary>
    Public Sub Enter(ByVal box As TextBox, ByVal value As String)
        box.Text = ""
        If value = "" Then
            Raise(box, "OnKeyUp", New KeyEventArgs(Keys.Delete))
        Else
            TypeKeys(box, value)
        End If
    End Sub

    ''' <summary>
    ''' Runs the action once on the first visible open form of type T. Call it before the action
    ''' that opens the dialog; it runs inside that dialog's modal loop. A failure closes the dialog
    ''' and is kept for ThrowDialogFailure.
    ''' </summary>
    Public Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                 If frm Is Nothing Then Return
                                 tmr.Dispose()
                                 _dialogs.Add(frm)
                                 Try
                                     action(frm)
                                 Catch ex As Exception
                                     If _dialogFailure Is Nothing Then _dialogFailure = ex
                                     frm.Close()
                                 End Try
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Disposes the dialogs met, as Mono fails to finalize a closed dialog that has an owner, and
    ''' throws again the first failure of their steps.
    ''' </summary>
    Public Sub ThrowDialogFailure()
        _dialogs.ForEach(Sub(d) d.Dispose())
        _dialogs.Clear()
        Dim failure As Exception = _dialogFailure
        _dialogFailure = Nothing
        If failure IsNot Nothing Then Throw New Exception("A dialog step failed", failure)
    End Sub

    ''' <summary>Answers every message box shown while it lives with OK, and keeps their texts.</summary>
    Public Class MessageBoxes
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Private WithEvents _timer As New Timer With {.Interval = 50, .Enabled = True}

        Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
            For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", Hidden).GetValue(box)))
                box.Close()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>Opens the editor from the Tools menu, runs the steps in it, and closes it.</summary>
    Public Sub InEditor(ByVal main As TRC.frmMain, ByVal steps As Action(Of TRC.frmGridMaterials))
        WhenOpen(Of TRC.frmGridMaterials)(Sub(grid)
                                              steps(grid)
                                              grid.Close()
                                          End Sub)
        MenuItem(main, "MenuItem_EditMaterials").PerformClick()
        ThrowDialogFailure()
    End Sub

    ''' <summary>
    ''' Adds a material in the add dialog, stepping right through the pictures. Returns the message
    ''' boxes and the fading note it showed, and ends the note.
    ''' </summary>
    Public Function AddMaterial(ByVal grid As TRC.frmGridMaterials, ByVal name As String, ByVal resistivity As String, ByVal rightSteps As Integer) As List(Of String)
        Dim messages As New List(Of String)
        WhenOpen(Of TRC.frmAddNewMaterial)(Sub(dialog)
                                               Find(Of TextBox)(dialog, "txtMaterialName").Text = name
                                               Find(Of TextBox)(dialog, "txtMaterialResistivity").Text = resistivity
                                               For n As Integer = 1 To rightSteps
                                                   Find(Of Button)(dialog, "btnRightArrow").PerformClick()
                                               Next
                                               Using boxes As New MessageBoxes
                                                   Find(Of Button)(dialog, "btnAdd").PerformClick()
                                                   Application.DoEvents()
                                                   messages.AddRange(boxes.Texts)
                                               End Using
                                               For Each note As TRC.frmFadeMsgBox In Application.OpenForms.OfType(Of TRC.frmFadeMsgBox)().ToList()
                                                   messages.Add(Find(Of Label)(note, "Label1").Text)
                                                   Raise(Find(Of Label)(note, "Label1"), "OnClick", EventArgs.Empty)
                                               Next
                                               dialog.Close()
                                           End Sub)
        Find(Of Button)(grid, "Button_Add_Material").PerformClick()
        Return messages
    End Function

    ''' <summary>The grid's rows as name and resistivity.</summary>
    Public Function Rows(ByVal grid As TRC.frmGridMaterials) As List(Of String)
        Return Find(Of DataGridView)(grid, "DataGridView_Materials").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & " " & CSng(r.Cells(1).Value)).ToList()
    End Function

    Public Sub SelectRow(ByVal grid As TRC.frmGridMaterials, ByVal materialName As String)
        Dim view As DataGridView = Find(Of DataGridView)(grid, "DataGridView_Materials")
        view.ClearSelection()
        view.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = materialName).Selected = True
    End Sub

    ''' <summary>Writes a config that holds the defaults and one user-defined material.</summary>
    Public Sub SeedUserMaterial(ByVal name As String, ByVal imageName As String)
        DeleteConfig()
        Dim engine As New TRCEngine.CTRC_Engine
        engine.MaterialCollection.Add(New TRCEngine.CMaterial(name, 0.000000064, engine.MaterialImages.GetImage_From_ImageName(imageName), imageName, TRCEngine.mConstants.eMATERIALTYPE.USER_DEFINED, 10, 10, 1.4, 6000))
        engine.SaveMaterialsData(ConfigFile)
    End Sub

    Public Function StartProcess(ParamArray args() As String) As Process
        ' Opens this process's own display first, while no other program opens or closes one (see Xdotool).
        Application.DoEvents()
        Return Process.Start(New ProcessStartInfo("mono", """" & TrcExe & """ " & String.Join(" ", args)) With {.UseShellExecute = False})
    End Function

    ''' <summary>Xvfb now and then refuses a connection opened while another one closes: xdotool tries again.</summary>
    Public Function Xdotool(ByVal args As String) As String
        For attempt As Integer = 1 To 5
            Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim output As String = p.StandardOutput.ReadToEnd()
                Dim errors As String = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If Not errors.Contains("Can't open display") Then Return output.Trim()
            End Using
        Next
        Throw New InvalidOperationException("xdotool cannot open the display")
    End Function
End Module
