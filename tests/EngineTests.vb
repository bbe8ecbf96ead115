Imports TRCEngine
Imports TRCEngine.mConstants

''' <summary>The calculation engine, as frmMain drives it.</summary>
Public Class EngineTests
    ''' <summary>
    ''' Position of Copper in the engine's default list, which runs Aluminium, Copper, Gold and so
    ''' on.
    ''' </summary>
    Private Const COPPER As Integer = 1

    Public Sub New()
        ' Each test starts with no config file, because a new engine reads the saved one in its
        ' constructor.
        DeleteConfig()
    End Sub

    <Theory>
    <InlineData(eUNITS.Thou_Mils)>
    <InlineData(eUNITS.Inch)>
    <InlineData(eUNITS.Micron)>
    <InlineData(eUNITS.Millimetre)>
    Public Sub Resistance_IsTheSameInEveryUnit_AndConversionGoesThereAndBack(ByVal units As eUNITS)
        Dim engine As New CTRC_Engine
        Assert.Equal(0.409, engine.CalculateResistance(COPPER), 3)

        ' The values are converted first and the unit is set after; the resistance stays 0.409
        ' because only the units of the inputs change.
        engine.ConvertUnits(eUNITS.Thou_Mils, units)
        engine.Units = units
        Assert.Equal(0.409, engine.CalculateResistance(COPPER), 3)

        ' Back in mils and rounded to three places, the dimensions return as the defaults 6.6,
        ' 7.0, 1.4 and 6000.
        engine.ConvertUnits(units, eUNITS.Thou_Mils)
        With engine.MaterialCollection(COPPER)
            Assert.Equal({6.6F, 7.0F, 1.4F, 6000.0F}, { .W1, .W2, .T1, .Length}.Select(Function(v) CSng(Math.Round(v, 3))))
        End With
    End Sub

    <Fact>
    Public Sub Resistance_OfZeroLengthOverZeroArea_IsZero_AndVoltageDropFollowsTheCurrent()
        Dim engine As New CTRC_Engine
        With engine.MaterialCollection(COPPER)
            .W1 = 0 : .W2 = 0 : .T1 = 0 : .Length = 0
        End With
        ' Zero length over zero area must give exactly 0, not NaN or an error.
        Assert.Equal(0.0F, engine.CalculateResistance(COPPER))

        engine.Current = 2.5
        ' The drop is the current times the resistance passed in: 2.5 × 0.4 = 1.0.
        Assert.Equal(1.0F, engine.CalculateVoltageDrop(0.4F), 5)
    End Sub

    <Fact>
    Public Sub SaveAndRead_BringBackTheSettingsAndAUserDefinedMaterial()
        Dim first As New CTRC_Engine
        first.ConvertUnits(first.Units, eUNITS.Millimetre)
        first.Units = eUNITS.Millimetre
        first.NumberAccuracy = eACCURACY.THREE_DEC_PLACES
        first.ParameterEntry = ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL
        first.Current = 2.5
        first.MaterialCollection.Add(New CMaterial("Brass", 0.000000064, first.MaterialImages.Generic03, "generic03.png", eMATERIALTYPE.USER_DEFINED, 0.3, 0.3, 0.035, 100))
        ' The second engine below reads this file in its constructor; nothing else carries the
        ' data across.
        first.SaveMaterialsData(ConfigFile)

        Dim second As New CTRC_Engine
        Assert.Equal(eUNITS.Millimetre, second.Units)
        Assert.Equal(eACCURACY.THREE_DEC_PLACES, second.NumberAccuracy)
        Assert.Equal("###0.000", second.GetNumberAccuracyFormat)
        Assert.Equal(ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL, second.ParameterEntry)
        Assert.Equal(2.5F, second.Current)
        ' The saved defaults update the seven built in, by name, rather than being added again.
        Assert.Equal(8, second.MaterialCollection.Count)
        ' Copper's default W1 of 6.6 mils, saved in millimetres: 6.6 × 0.0254 = 0.16764.
        Assert.Equal(0.1676, second.MaterialCollection(COPPER).W1, 4)
        Dim brass As CMaterial = second.MaterialCollection(second.GetMaterialIndex_ByMaterialname("Brass"))
        Assert.Equal(eMATERIALTYPE.USER_DEFINED, brass.Type)
        Assert.Equal(0.000000064F, brass.Resistivity)
        Assert.Equal(100.0F, brass.Length)
        Assert.Equal("generic03.png", brass.MaterialImageName)
        ' Same, not merely equal: the material gets the engine's own CImages picture, found again
        ' by its saved name.
        Assert.Same(second.MaterialImages.Generic03, brass.MaterialImage)
        ' generic03.png is the third generic picture, so its index is 2.
        Assert.Equal(2, second.MaterialImages.GetGenericImageIndex_From_ImageName(brass.MaterialImageName))
    End Sub

    <Fact>
    Public Sub AnUnreadableConfig_IsReported_MovedAside_AndTheDefaultsAreUsed()
        Directory.CreateDirectory(Path.GetDirectoryName(ConfigFile))
        ' An XML start left unclosed, so reading it fails.
        File.WriteAllText(ConfigFile, "<TRC_MATERIAL_PROPERTIES><UNITS>")
        Dim engine As CTRC_Engine
        Using boxes As New MessageBoxes
            engine = New CTRC_Engine
            ' Exactly one message box, carrying the config-read error text.
            Assert.Equal({Text("STR_ERROR_READING_CONFIG_FILE")}, boxes.Texts)
        End Using
        ' The unreadable file is renamed with _bak appended, its content kept, and the engine goes
        ' on with the seven defaults.
        Assert.False(File.Exists(ConfigFile))
        Assert.Equal("<TRC_MATERIAL_PROPERTIES><UNITS>", File.ReadAllText(ConfigFile & "_bak"))
        Assert.Equal(7, engine.MaterialCollection.Count)
        Assert.Equal(0.409, engine.CalculateResistance(COPPER), 3)
    End Sub
End Class
