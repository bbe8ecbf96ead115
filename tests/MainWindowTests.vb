''' <summary>The main window, opened with command-line arguments as the program opens it.</summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh main window for each test, closed again by Dispose.
    ''' </summary>
    Private ReadOnly _main As TRC.frmMain

    Public Sub New()
        DeleteConfig()
        ' Arguments: skip the splash, units in mils, then W1, W2, T1 and Length.
        _main = StartMain("NOSPLASH", "MILS", "10", "10", "1.4", "6000")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Some tests close the window themselves, so Dispose closes it only if it is still open.
        If Not _main.IsDisposed Then _main.Close()
    End Sub

    Private Function Box(ByVal name As String) As TextBox
        Return Find(Of TextBox)(_main, name)
    End Function

    Private Function Combo() As ComboBox
        Return Find(Of ComboBox)(_main, "ComboBox_Materials_Resistivity")
    End Function

    Private Function Result() As Single
        ' Reads back the rounded figure shown in the field, not the engine's unrounded value.
        Return CSng(Box("txtResistanceResult").Text)
    End Function

    <Fact>
    Public Sub Start_ShowsTheDefaultMaterials_TheUnits_AndTheResultsOfTheArguments()
        Assert.Equal({"Aluminium", "Copper", "Gold", "Lead", "Nickel", "Silver", "Tin"}, Combo().Items.Cast(Of String)())
        Assert.Equal("Copper", Combo().SelectedItem)
        Assert.True(Find(Of RadioButton)(_main, "RadioButton_Unit_Thou").Checked)
        ' Six decimal places are shown unless the accuracy menu changes them.
        Assert.Equal({"10.000000", "10.000000", "1.400000", "6000.000000"}, {"txtW1", "txtW2", "txtT1", "txtLength"}.Select(Function(n) Box(n).Text))
        Assert.Equal("0.278402", Box("txtResistanceResult").Text)
        ' The voltage drop equals the resistance, so the starting current is 1.
        Assert.Equal("0.278402", Box("txtVoltageDrop").Text)
    End Sub

    <Fact>
    Public Sub Start_WithoutDimensions_KeepsTheSavedOnes()
        ' Closing the first window saves its dimensions, which is why a start with units only
        ' still shows 10.
        _main.Close()
        Dim main As TRC.frmMain = StartMain("NOSPLASH", "MILS")
        Try
            Assert.Equal("10.000000", Find(Of TextBox)(main, "txtW1").Text)
            Assert.Equal("0.278402", Find(Of TextBox)(main, "txtResistanceResult").Text)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Splash_IsShownBeforeTheMainWindow_AndClosesByItself()
        Dim splashSeen As Boolean
        _main.Close()
        WhenOpen(Of TRC.frmSplashScreen)(Sub(splash) splashSeen = True)
        ' Timed because the splash stays for its two-second timer before the main window opens.
        Dim started As Date = Date.Now
        ' 0.01, 0.0014 and 6 inches are 10, 1.4 and 6000 mils, so the result is the same 0.278402.
        Dim main As TRC.frmMain = StartMain("SPLASH", "INCHES", "0.01", "0.01", "0.0014", "6")
        ThrowDialogFailure()
        Try
            Assert.True(splashSeen)
            Assert.True(Date.Now - started > TimeSpan.FromSeconds(1))
            Assert.Empty(Application.OpenForms.OfType(Of TRC.frmSplashScreen)())
            Assert.True(Find(Of RadioButton)(main, "RadioButton_Unit_Inch").Checked)
            Assert.Equal(0.278402, CSng(Find(Of TextBox)(main, "txtResistanceResult").Text), 5)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PickingAMaterial_ShowsItsResistivityAndPicture_AndRecalculates()
        Dim copperPicture As Image = Find(Of PictureBox)(_main, "PictureBox1").Image
        Combo().SelectedItem = "Gold"
        ' Gold's resistivity is shown in E notation with the Ωm unit.
        Assert.Equal("2.35E-08 Ωm", Find(Of Label)(_main, "lblResistivity").Text)
        Assert.NotNull(Find(Of PictureBox)(_main, "PictureBox1").Image)
        Assert.NotSame(copperPicture, Find(Of PictureBox)(_main, "PictureBox1").Image)
        Assert.Equal("10.000000", Box("txtW1").Text)
        ' The dimensions stay as they are; only the resistivity changes, taking the result from
        ' 0.278402 to 0.396512.
        Assert.Equal(0.396512, Result(), 5)
    End Sub

    <Theory>
    <InlineData("RadioButton_Unit_Inch", "0.010000", 100)>
    <InlineData("RadioButton_Unit_Micron", "254.000000", 1016)>
    <InlineData("RadioButton_Unit_Millimetre", "0.254000", 1016)>
    <InlineData("RadioButton_Unit_Thou", "10.000000", 2000)>
    Public Sub ChangingUnits_ConvertsTheValues_AndResetsTheTrackBarRanges(ByVal radio As String, ByVal w1 As String, ByVal maximum As Integer)
        ' Start from another unit, so that Mils too is a change.
        Find(Of RadioButton)(_main, "RadioButton_Unit_Micron").PerformClick()
        Find(Of RadioButton)(_main, radio).PerformClick()
        ' 10 mils is 0.01 inch, 254 microns or 0.254 mm; the track bar maximum changes with the
        ' unit and is 2000 in mils.
        Assert.Equal(w1, Box("txtW1").Text)
        Assert.Equal(maximum, Find(Of TrackBar)(_main, "TrackBar_LowerTraceWidth").Maximum)
        Assert.Equal(0.278402, Result(), 5)
    End Sub

    <Fact>
    Public Sub TypingDimensions_LetsOnlyDigitsAndOneSeparatorIn_AndResetsAnEmptyFieldTo0()
        Dim w1 As TextBox = Box("txtW1")
        w1.Text = ""
        ' Letters are refused, and after the first separator both a comma and a second point are
        ' refused, leaving 1.5.
        Assert.Equal("1.5", TypeKeys(w1, "1a.5,.x"))
        Assert.Equal(0.484178, Result(), 5)

        Enter(w1, "")
        ' Leaving W1 empty sets it to 0, and a W1 of 0 gives exactly twice the starting 0.278402.
        Assert.Equal("0", w1.Text)
        Assert.Equal(0.556804, Result(), 5)
    End Sub

    <Fact>
    Public Sub DimensionsPastTheTrackBarRange_AreClamped_AndTheTrackBarsSetTheValues()
        Enter(Box("txtW1"), "600")
        ' 600 mils is past the range and is cut to 400, which puts the W1 track bar at its 2000
        ' end, five steps per mil.
        Assert.Equal("400.000000", Box("txtW1").Text)
        Assert.Equal(2000, Find(Of TrackBar)(_main, "TrackBar_LowerTraceWidth").Value)

        Dim length As TrackBar = Find(Of TrackBar)(_main, "TrackBar_LineLength")
        length.Value = 15000
        ' Setting Value in code raises no Scroll event, so the test raises it to copy the 15000
        ' steps into the field as 3000 mils.
        Raise(length, "OnScroll", EventArgs.Empty)
        Assert.Equal("3000.000000", Box("txtLength").Text)
        Assert.Equal(0.00679, Result(), 5)
    End Sub

    <Fact>
    Public Sub TheCurrent_SetsTheVoltageDrop_AndAnEmptyCurrentIsReportedAndSetTo0()
        Enter(Box("txtCurrent"), "2")
        ' A current of 2 times 0.278402 gives 0.556804.
        Assert.Equal("0.556804", Box("txtVoltageDrop").Text)

        Using boxes As New MessageBoxes
            Enter(Box("txtCurrent"), "")
            Assert.Equal({Text("_STR_PARAMETER_INVALID")}, boxes.Texts)
        End Using
        ' After the message the field reads 0 rather than staying empty.
        Assert.Equal("0", Box("txtCurrent").Text)
    End Sub

    <Theory>
    <InlineData("MenuItem_1_DecimalPlaces", "10.0", "0.3")>
    <InlineData("MenuItem_2_DecimalPlaces", "10.00", "0.28")>
    <InlineData("MenuItem_3_DecimalPlaces", "10.000", "0.278")>
    <InlineData("MenuItem_4_DecimalPlaces", "10.0000", "0.2784")>
    <InlineData("MenuItem_5_DecimalPlaces", "10.00000", "0.27840")>
    <InlineData("MenuItem_6_DecimalPlaces", "10.000000", "0.278402")>
    Public Sub NumberAccuracy_ReformatsTheFieldsAndResults(ByVal item As String, ByVal w1 As String, ByVal resistance As String)
        Dim menu As ToolStripMenuItem = MenuItem(_main, item)
        ' Each choice reformats the four inputs and both results, and the chosen menu item becomes
        ' checked.
        menu.PerformClick()
        Assert.True(menu.Checked)
        Assert.Equal(w1, Box("txtW1").Text)
        Assert.Equal(resistance, Box("txtResistanceResult").Text)
        Assert.Equal(resistance, Box("txtVoltageDrop").Text)
    End Sub

    <Fact>
    Public Sub TheVoltageDrop_IsFromTheResistanceBeforeItIsRounded()
        MenuItem(_main, "MenuItem_1_DecimalPlaces").PerformClick()
        Enter(Box("txtCurrent"), "10")
        Assert.Equal("0.3", Box("txtResistanceResult").Text)
        ' At one place the drop is 10 × 0.278402 = 2.784, shown as 2.8; taken from the rounded 0.3
        ' it would read 3.0.
        Assert.Equal("2.8", Box("txtVoltageDrop").Text)
    End Sub

    <Fact>
    Public Sub ParameterEntry_LocalChangesTheSelectedMaterialOnly_GlobalChangesThemAll()
        MenuItem(_main, "MenuItem_ParameterEntry_Local").PerformClick()
        Enter(Box("txtW1"), "20")
        Combo().SelectedItem = "Gold"
        ' In Local entry the 20 went to Copper only, so Gold still shows 10.
        Assert.Equal("10.000000", Box("txtW1").Text)
        Combo().SelectedItem = "Copper"
        Assert.Equal("20.000000", Box("txtW1").Text)

        MenuItem(_main, "MenuItem_ParameterEntry_Global").PerformClick()
        ' The two entry modes exclude each other: choosing Global unchecks Local.
        Assert.False(MenuItem(_main, "MenuItem_ParameterEntry_Local").Checked)
        Enter(Box("txtW1"), "30")
        Combo().SelectedItem = "Tin"
        ' In Global entry the 30 reached Tin too, though Tin was not selected when it was typed.
        Assert.Equal("30.000000", Box("txtW1").Text)
    End Sub

    <Fact>
    Public Sub About_ShowsTheProductVersionExecutableCopyrightAndDotNet()
        Dim shown As New List(Of String)
        WhenOpen(Of TRC.frmAbout)(Sub(about)
                                      For Each name As String In {"lblProductName", "lbProductVersion", "lblExecutablePath", "lblCopyright", "lblDotNetFramework"}
                                          shown.Add(Find(Of Label)(about, name).Text)
                                      Next
                                      about.Close()
                                  End Sub)
        MenuItem(_main, "MenuItem_About").PerformClick()
        ThrowDialogFailure()
        Assert.EndsWith(": Track Resistance Calculator", shown(0))
        Assert.EndsWith(": 1.00.0.0", shown(1))
        Assert.EndsWith(": " & Path.GetFileName(Application.ExecutablePath), shown(2))
        Assert.Equal("Copyright © Examplecorp ", shown(3))
        Assert.EndsWith(": " & Environment.Version.ToString(), shown(4))
    End Sub

    <Fact>
    Public Sub FileExit_ClosesTheWindow()
        MenuItem(_main, "MenuItem_Exit").PerformClick()
        Assert.True(_main.IsDisposed)
        ' Exiting writes the config file, which the constructor had deleted.
        Assert.True(File.Exists(ConfigFile))
    End Sub
End Class
