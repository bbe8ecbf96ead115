''' <summary>Settings and materials kept in trcconfig.cfg between two starts of the main window.</summary>
Public Class SettingsTests

    <Fact>
    Public Sub Closing_SavesTheSettingsAndMaterials_AndTheNextStartReadsThemBack()
        ' Removes any config left by other tests, so the first start uses the defaults.
        DeleteConfig()
        Dim main As TRC.frmMain = StartMain("NOSPLASH", "MILS", "10", "10", "1.4", "6000")
        ' These four changes are expected later as the UNITS, ACCURACY, PARAM_ENTRY and CURRENT
        ' elements of the saved config.
        Find(Of RadioButton)(main, "RadioButton_Unit_Millimetre").PerformClick()
        MenuItem(main, "MenuItem_3_DecimalPlaces").PerformClick()
        MenuItem(main, "MenuItem_ParameterEntry_Local").PerformClick()
        ' Typed through the key events, so the window's key handlers see the value.
        Enter(Find(Of TextBox)(main, "txtCurrent"), "2")
        InEditor(main, Sub(grid)
                           ' Zinc is added at the first picture. The two right steps below move it
                           ' to "3 / 11", which must survive the restart.
                           AddMaterial(grid, "Zinc", "5.9e-8", 0)
                           SelectRow(grid, "Zinc")
                           WhenOpen(Of TRC.frmEditMaterial)(Sub(dialog)
                                                                Find(Of Button)(dialog, "btnRightArrow").PerformClick()
                                                                Find(Of Button)(dialog, "btnRightArrow").PerformClick()
                                                                Find(Of Button)(dialog, "btnOK").PerformClick()
                                                            End Sub)
                           Find(Of Button)(grid, "Button_Edit_Material").PerformClick()
                       End Sub)
        ' Closing the window writes the config that the next lines read.
        main.Close()

        Dim saved As XElement = XElement.Load(ConfigFile)
        Assert.Equal({"Millimetre", "THREE_DEC_PLACES", "LOCAL_CURRENT_MATERIAL", "2"}, {saved.<UNITS>.Value, saved.<ACCURACY>.Value, saved.<PARAM_ENTRY>.Value, saved.<CURRENT>.Value})

        Dim imageCount As String = Nothing
        ' These arguments give 20 rather than 10. The window must still show Aluminium at 10 with
        ' the restored three decimals.
        main = StartMain("NOSPLASH", "MILS", "20", "20", "1.4", "6000")
        ' Try/Finally closes the window even when an assertion fails, so no window is left open
        ' for the following tests.
        Try
            Assert.True(MenuItem(main, "MenuItem_3_DecimalPlaces").Checked)
            Assert.True(MenuItem(main, "MenuItem_ParameterEntry_Local").Checked)
            Assert.Equal("2", Find(Of TextBox)(main, "txtCurrent").Text)
            ' The other materials were saved in millimetres and are shown again in mils.
            Dim combo As ComboBox = Find(Of ComboBox)(main, "ComboBox_Materials_Resistivity")
            combo.SelectedItem = "Aluminium"
            Assert.Equal("10.000", Find(Of TextBox)(main, "txtW1").Text)

            InEditor(main, Sub(grid)
                               SelectRow(grid, "Zinc")
                               WhenOpen(Of TRC.frmEditMaterial)(Sub(dialog)
                                                                    imageCount = Find(Of Label)(dialog, "lblImageCount").Text
                                                                    dialog.Close()
                                                                End Sub)
                               Find(Of Button)(grid, "Button_Edit_Material").PerformClick()
                           End Sub)
        Finally
            main.Close()
        End Try
        ' Checked after the window closes, from the value the dialog step kept.
        Assert.Equal("3 / 11", imageCount)
    End Sub
End Class
