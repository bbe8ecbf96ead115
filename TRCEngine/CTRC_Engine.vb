' Keeps a list of conductor materials, each with a resistivity and a track shape (widths W1 and
' W2, thickness T1, length), and computes track resistance and voltage drop from them. It also
' saves and loads that list and the engine settings as an XML config file in a folder under the
' user's application data. The constructor sets the units, adds the built-in materials, makes sure
' the folder exists and then loads the config, creating the file first if it is missing. Loading
' rescales the materials already in the list when the UNITS element arrives. It then merges each
' saved material into the list by name through ReadMaterials_Section and UpdateMaterialData.
' WriteConfigContent writes the element names and nesting that ReadConfigContent and
' ReadMaterials_Section look for.
Imports TRCEngine.mConstants
Imports System.Xml
Imports System.Reflection
Imports System.Resources
Imports System.IO
Imports System.Drawing

Public Class CTRC_Engine
    ''' <summary>
    ''' The unit that every stored W1, W2, T1 and Length value is currently expressed in;
    ''' CalculateResistance picks its resistivity scaling from it.
    ''' </summary>
    Private _eUnits As eUNITS
    ''' <summary>
    ''' Only read from and written back to the LANGUAGE element of the config; unrecognised values
    ''' leave it at ENGLISH.
    ''' </summary>
    Private _language As eLANGUAGE = eLANGUAGE.ENGLISH
    Private _MaterialImages As New CImages 'CImages class manages image data
    Private _MaterialCollection As New CMaterial_Collection
    ''' <summary>
    ''' Receives each material built while reading the config, in file order; the list that the rest
    ''' of the class works on is _MaterialCollection.
    ''' </summary>
    Private _tempMaterialColl As New CMaterial_Collection
    Private _eNumberAccuracy As eACCURACY = eACCURACY.SIX_DEC_PLACES
    Private _eParameterEntry As ePARAM_ENTRY = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
    ''' <summary>
    ''' Starts at 1, so CalculateVoltageDrop returns the resistance itself until the config or a
    ''' caller sets another current.
    ''' </summary>
    Private _sngCurrent As Single = 1
    ''' <summary>
    ''' These element names are shared by WriteConfigContent and ReadMaterials_Section, so renaming
    ''' one stops existing config files from loading their materials.
    ''' </summary>
    Private Const MATERIAL_RECORD As String = "MATERIAL"
    Private Const MATERIAL_NAME As String = "NAME"
    Private Const MATERIAL_RESISTIVITY As String = "RESISTIVITY"
    Private Const MATERIAL_LENGTH As String = "LENGTH"
    Private Const MATERIAL_W1 As String = "W1"
    Private Const MATERIAL_W2 As String = "W2"
    Private Const MATERIAL_T1 As String = "T1"
    Private Const MATERIAL_TYPE As String = "TYPE"
    Private Const MATERIAL_IMAGENAME As String = "IMAGE_NAME"
    ''' <summary>
    ''' Loaded by name while the object is built, so if the assembly cannot be found the constructor
    ''' throws before any material exists.
    ''' </summary>
    Private ReadOnly _myResources As Assembly = Assembly.Load("LocalizationResource")
    Private _locStringResource As New ResourceManager("LocalizationResource.TRCStrings", _myResources)

    ''' <summary>
    ''' Setting Units only relabels the stored dimensions and does not rescale them; call
    ''' ConvertUnits with the old and new units to keep the numbers consistent.
    ''' </summary>
    Public Property Units() As eUNITS
        Get
            Return _eUnits
        End Get
        Set(ByVal Value As eUNITS)
            _eUnits = Value
        End Set
    End Property
    ''' <summary>
    ''' Replacing the collection makes every later conversion, calculation and save work on the new
    ''' list.
    ''' </summary>
    Public Property MaterialCollection() As CMaterial_Collection
        Get
            Return _MaterialCollection
        End Get
        Set(ByVal Value As CMaterial_Collection)
            _MaterialCollection = Value
        End Set
    End Property
    Public ReadOnly Property MaterialImages() As CImages
        Get
            Return _MaterialImages
        End Get
    End Property
    Public Property NumberAccuracy() As eACCURACY
        Get
            Return _eNumberAccuracy
        End Get
        Set(ByVal Value As eACCURACY)
            _eNumberAccuracy = Value
        End Set
    End Property
    Public Property ParameterEntry() As ePARAM_ENTRY
        Get
            Return _eParameterEntry
        End Get
        Set(ByVal Value As ePARAM_ENTRY)
            _eParameterEntry = Value
        End Set
    End Property
    Public Property Current() As Single
        Get
            Return _sngCurrent
        End Get
        Set(ByVal Value As Single)
            _sngCurrent = Value
        End Set
    End Property
    ''' <summary>
    ''' Units is set to Thou_Mils before the defaults are added, so their dimensions (6.6, 7, 1.4,
    ''' 6000) are in thou; reading the config then converts them from thou to the units stored in
    ''' the file.
    ''' </summary>
    Public Sub New()
        Units = eUNITS.Thou_Mils
        Initialise_Default_Materials()
        If Me.DirectoryExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\") = False Then
            Me.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\")
        End If
        ' A missing config file is written from the defaults first and then read back, inside
        ' ReadMaterialsData.
        ReadMaterialsData(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\" & "trcconfig.cfg")
    End Sub

    Public Function DirectoryExists(ByVal FolderPath As String) As Boolean
        ' Also false when the path names a file rather than a folder.
        Return New DirectoryInfo(FolderPath).Exists
    End Function
    Public Sub CreateDirectory(ByVal FolderPath As String)
        ' A failure is only shown to the user and not rethrown, so the constructor goes on and the
        ' later config save or read fails on its own.
        Try
            Directory.CreateDirectory(FolderPath)
        Catch e As Exception
            MsgBox("Error creating directory" & e.Message)
        End Try
    End Sub

    Private Shared Function GetApplicationPath() As String
        Return Path.GetDirectoryName(Assembly.GetEntryAssembly().Location)
    End Function

    ''' <summary>
    ''' Each name comes from the localization resources in the current UI culture, and each material
    ''' gets the same shape: W1 6.6, W2 7, T1 1.4, length 6000.
    ''' </summary>
    Private Sub Initialise_Default_Materials()
        Dim mat1 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_ALUMINIUM"), 0.00000002820, _MaterialImages.Def_Aluminium, "_aluminium.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat2 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_COPPER"), 0.00000001650, _MaterialImages.Def_Copper, "_copper.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat3 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_GOLD"), 0.00000002350, _MaterialImages.Def_Gold, "_gold.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat4 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_LEAD"), 0.0000002064800, MaterialImages.Def_Lead, "_lead.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat5 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_NICKEL"), 0.00000006990, _MaterialImages.Def_Nickel, "_nickel.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat6 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_SILVER"), 0.00000001590, _MaterialImages.Def_Silver, "_silver.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)
        Dim mat7 As New CMaterial(_locStringResource.GetString("_STR_MATERIAL_TIN"), 0.0000001090, _MaterialImages.Def_Tin, "_tin.png", eMATERIALTYPE.DEFAULT_MATERIAL, 6.6, 7, 1.4, 6000)

        _MaterialCollection.Add(mat1)
        _MaterialCollection.Add(mat2)
        _MaterialCollection.Add(mat3)
        _MaterialCollection.Add(mat4)
        _MaterialCollection.Add(mat5)
        _MaterialCollection.Add(mat6)
        _MaterialCollection.Add(mat7)
    End Sub

    ''' <summary>
    ''' The factors are units per inch, so dimensions are divided down to inches and then multiplied
    ''' up to the target. Example: a length of 6000 thou / 1000 = 6 in, then 6 * 25.4 = 152.4 mm.
    ''' Values are Single, so repeated conversions can gather rounding error.
    ''' </summary>
    Public Sub ConvertUnits(ByVal OriginalUnits As eUNITS, ByVal TargetUnits As eUNITS)
        Dim conversionFactor As Single
        Select Case OriginalUnits
            Case eUNITS.Thou_Mils
                conversionFactor = 1000
            Case eUNITS.Inch
                conversionFactor = 1
            Case eUNITS.Micron
                conversionFactor = 25400
            Case eUNITS.Millimetre
                conversionFactor = 25.4
        End Select

        For n As Integer = 0 To _MaterialCollection.Count - 1
            With _MaterialCollection(n)
                .W1 = .W1 / conversionFactor
                .W2 = .W2 / conversionFactor
                .T1 = .T1 / conversionFactor
                .Length = .Length / conversionFactor
            End With
        Next

        Select Case TargetUnits
            Case eUNITS.Thou_Mils
                conversionFactor = 1000
            Case eUNITS.Inch
                conversionFactor = 1
            Case eUNITS.Micron
                conversionFactor = 25400
            Case eUNITS.Millimetre
                conversionFactor = 25.4
        End Select
        ' Second pass multiplies the inch values by the target unit's per-inch count.
        For n As Integer = 0 To _MaterialCollection.Count - 1
            With _MaterialCollection(n)
                .W1 = .W1 * conversionFactor
                .W2 = .W2 * conversionFactor
                .T1 = .T1 * conversionFactor
                .Length = .Length * conversionFactor
            End With
        Next
    End Sub

    Public Function GetMaterialIndex_ByMaterialname(ByVal pstrMaterialName As String) As Integer
        'Search the materials collection for the material name - returns the index of the material in the collection if present else returns -1 if no match found
        Dim _index As Integer = -1
        ' Exact, case-sensitive comparison; when names repeat, the first match wins.
        For x As Integer = 0 To _MaterialCollection.Count - 1
            If pstrMaterialName = _MaterialCollection.Item(x).MaterialName Then
                _index = x
                Exit For
            End If
        Next x
        Return _index
    End Function
    Public Function CalculateResistance(ByVal pintMaterialIndex As Integer) As Single
        Try
            Dim sngResistivity As Single = 0
            Dim sngArea As Single = 0
            Dim sngResistance As Single = 0
            ' The resistivity is scaled by a factor chosen for the current unit, so the
            ' length-over-area ratio can stay in that same unit.
            Select Case Units
                Case eUNITS.Thou_Mils
                    'milli ohms / thou
                    sngResistivity = CSng(MaterialCollection(pintMaterialIndex).Resistivity * 1000 * 39.37)
                Case eUNITS.Inch
                    'milli ohms / inch
                    sngResistivity = CSng(MaterialCollection(pintMaterialIndex).Resistivity * 1000 * 0.03937)
                Case eUNITS.Micron
                    'milli ohms / micron
                    sngResistivity = (MaterialCollection(pintMaterialIndex).Resistivity * 1000 * 1000)
                Case eUNITS.Millimetre
                    'milli ohms / mm
                    sngResistivity = MaterialCollection(pintMaterialIndex).Resistivity * 1000
            End Select
            ' Cross-section area as a trapezoid with parallel sides W1 and W2 and height T1. For
            ' the default shape: 0.5 * (6.6 + 7) * 1.4 = 9.52.
            sngArea = 0.5 * (MaterialCollection(pintMaterialIndex).W1 + MaterialCollection(pintMaterialIndex).W2) * MaterialCollection(pintMaterialIndex).T1
            ' Example for copper in thou: 1.65e-8 * 1000 * 39.37 = 6.496e-4, then 6.496e-4 * 6000
            ' / 9.52 ≈ 0.409.
            sngResistance = sngResistivity * MaterialCollection(pintMaterialIndex).Length / sngArea
            ' Only NaN maps to 0, e.g. 0/0 when length and area are both zero; a zero area with a
            ' nonzero length gives infinity, which is returned as is.
            If Single.IsNaN(sngResistance) Then sngResistance = 0
            Return sngResistance
        Catch _ex As Exception
            MsgBox("CalculateResistance() : " & _ex.TargetSite.ToString & _ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Current times resistance, so the result is in whatever unit the resistance passed in uses.
    ''' </summary>
    Public Function CalculateVoltageDrop(ByVal psngResistance As Single) As Single
        Return psngResistance * Current
    End Function

    Public Function SaveMaterialsData(ByVal pstrFileName As String) As Boolean
        ' The writer is created outside the Try, so a failure to open the file reaches the caller
        ' rather than the message box. Returns False when the file could not be written.
        Dim _writer As XmlTextWriter = New XmlTextWriter(pstrFileName, Nothing)
        Try
            With _writer
                .WriteStartDocument()
                .Formatting = Formatting.Indented
                'write the xml file content
                Me.WriteConfigContent(_writer)
                .WriteEndDocument()
                .Close()
            End With
        Catch _ex As Exception
            MsgBox(_locStringResource.GetString("STR_CONFIG_FILE_NOT_SAVED"))
            If _writer IsNot Nothing Then
                ' On a full disk these fail again, or the writer is already closed.
                Try
                    _writer.Flush()
                    _writer.Close()
                Catch
                End Try
            End If
            Return False
        End Try
        Return True
    End Function

    Public Sub WriteConfigContent(ByRef a_xmlwriter As XmlTextWriter)
        With a_xmlwriter
            .WriteStartElement("TRC_MATERIAL_PROPERTIES")
            .WriteStartElement("LANGUAGE")
            .WriteValue(Me._language.ToString)
            .WriteFullEndElement()

            ' UNITS must come before MATERIALS_SECTION, because reading converts the list when
            ' UNITS appears; materials read before it would be rescaled a second time.
            .WriteStartElement("UNITS")
            .WriteValue(Me._eUnits.ToString)
            .WriteFullEndElement()

            .WriteStartElement("ACCURACY")
            .WriteValue(Me._eNumberAccuracy.ToString)
            .WriteFullEndElement()

            .WriteStartElement("PARAM_ENTRY")
            .WriteValue(Me._eParameterEntry.ToString)
            .WriteFullEndElement()

            .WriteStartElement("CURRENT")
            ' The current is written as a Single and read back through ReadContentAsDecimal in
            ' ReadConfigContent.
            .WriteValue(Me._sngCurrent)
            .WriteFullEndElement()

            .WriteStartElement("MATERIALS_SECTION")
            Dim tmpMaterial As CMaterial
            ' Every material in the list is written, built-in and user-defined alike, in list
            ' order.
            For Each tmpMaterial In MaterialCollection
                .WriteStartElement(MATERIAL_RECORD)

                .WriteStartElement(MATERIAL_NAME)
                .WriteValue(tmpMaterial.MaterialName)
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_RESISTIVITY)
                ' Written as Decimal so that small values such as 1.65e-8 come out as plain
                ' digits, which ReadContentAsDecimal can parse; a Single would be written in
                ' exponent form.
                .WriteValue(CDec(tmpMaterial.Resistivity))
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_W1)
                .WriteValue(tmpMaterial.W1)
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_W2)
                .WriteValue(tmpMaterial.W2)
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_T1)
                .WriteValue(tmpMaterial.T1)
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_LENGTH)
                .WriteValue(tmpMaterial.Length)
                .WriteFullEndElement()

                .WriteStartElement(MATERIAL_TYPE)
                .WriteValue(tmpMaterial.Type.ToString)
                .WriteFullEndElement()

                ' IMAGE_NAME must stay the last field of each record, because the reader builds
                ' the material when it reaches this element.
                .WriteStartElement(MATERIAL_IMAGENAME)
                .WriteValue(tmpMaterial.MaterialImageName)
                .WriteFullEndElement()
                ' Closes the MATERIAL record opened at the top of the loop.
                .WriteFullEndElement()
            Next
            .WriteFullEndElement() 'materials section

            .WriteEndElement()     'TRC_MATERIAL_PROPERTIES
        End With
    End Sub

    Public Sub ReadMaterialsData(ByVal pstrFileName As String)
        ' With no config, the defaults are written out, the list is emptied, and then the file
        ' just written is read back, so the list is rebuilt from the file. If they could not be
        ' written, the list keeps them and the file is not read.
        If File.Exists(pstrFileName) = False Then
            If SaveMaterialsData(pstrFileName) = False Then Return
            _MaterialCollection.Clear()
        End If
        ' Whether ReadConfigContent finishes or fails, this reader is closed, either by
        ' ReadConfigContent itself or by the handler below.
        Dim xRead As XmlTextReader = New XmlTextReader(pstrFileName)
        Try
            xRead.WhitespaceHandling = WhitespaceHandling.None
            ' With no resolver, the reader does not fetch any external DTD or entity that the file
            ' refers to.
            xRead.XmlResolver = Nothing
            ReadConfigContent(xRead)
        Catch _ex As Exception
            If xRead IsNot Nothing Then
                xRead.Close()
                Dim errMsg As String = _locStringResource.GetString("STR_ERROR_READING_CONFIG_FILE")
                MsgBox(errMsg)
                Dim strHome As String
                ' The renamed file is always the fixed config under application data, whatever
                ' pstrFileName was. With it gone, the next start writes fresh defaults.
                strHome = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ExampleVendor\TRC\"
                ' Any earlier backup is deleted first, so the rename does not fail on an existing
                ' target.
                If File.Exists(strHome & "trcconfig.cfg" & "_bak") Then File.Delete(strHome & "trcconfig.cfg" & "_bak")
                My.Computer.FileSystem.RenameFile(strHome & "trcconfig.cfg", "trcconfig.cfg" & "_bak")
            End If
        End Try
    End Sub

    Public Sub ReadConfigContent(ByRef xmlReader As XmlTextReader)
        Dim currentUnits As eUNITS
        Dim xmlElementName As String
        Dim pstrNodeValue As String
        Dim pstrAccuracy As String
        Dim pstrParameterEntry As String
        Dim pstrLanguage As String

        ' Every non-end node is matched by name, so settings may come in any order, except as
        ' noted for UNITS. The XML declaration and unknown elements fall through.
        While (xmlReader.Read())
            If xmlReader.NodeType <> XmlNodeType.EndElement Then
                xmlElementName = xmlReader.Name()
                Select Case (xmlElementName)
                    Case "LANGUAGE"
                        ' Steps onto the text node inside the element; for an empty element the
                        ' reader lands on its end tag instead, whose value is empty, so no case
                        ' matches and the setting is unchanged.
                        xmlReader.Read()
                        pstrLanguage = xmlReader.Value
                        Select Case pstrLanguage
                            Case eLANGUAGE.ENGLISH.ToString
                                _language = eLANGUAGE.ENGLISH
                            Case eLANGUAGE.GERMAN.ToString
                                _language = eLANGUAGE.GERMAN
                            Case eLANGUAGE.JAPANESE.ToString
                                _language = eLANGUAGE.JAPANESE
                            Case eLANGUAGE.CHINESE_SIMPLIFIED.ToString
                                _language = eLANGUAGE.CHINESE_SIMPLIFIED
                            Case eLANGUAGE.CHINESE_TRADITIONAL.ToString
                                _language = eLANGUAGE.CHINESE_TRADITIONAL
                            Case eLANGUAGE.KOREAN.ToString
                                _language = eLANGUAGE.KOREAN
                        End Select
                    Case "UNITS"
                        xmlReader.Read()
                        pstrNodeValue = xmlReader.Value
                        ' The old units are kept so the materials already in the list (the
                        ' defaults at start-up) can be rescaled from them. Example: a file in
                        ' Millimetre turns the default length 6000 thou into 152.4.
                        currentUnits = Me._eUnits
                        Select Case pstrNodeValue
                            Case eUNITS.Micron.ToString
                                Me._eUnits = eUNITS.Micron
                            Case eUNITS.Thou_Mils.ToString
                                Me._eUnits = eUNITS.Thou_Mils
                            Case eUNITS.Millimetre.ToString
                                Me._eUnits = eUNITS.Millimetre
                            Case eUNITS.Inch.ToString
                                Me._eUnits = eUNITS.Inch
                        End Select
                        ConvertUnits(currentUnits, Me._eUnits)
                    Case "ACCURACY"
                        xmlReader.Read()
                        pstrAccuracy = xmlReader.Value
                        Select Case pstrAccuracy
                            Case eACCURACY.ONE_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.ONE_DEC_PLACES
                            Case eACCURACY.TWO_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.TWO_DEC_PLACES
                            Case eACCURACY.THREE_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.THREE_DEC_PLACES
                            Case eACCURACY.FOUR_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.FOUR_DEC_PLACES
                            Case eACCURACY.FIVE_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.FIVE_DEC_PLACES
                            Case eACCURACY.SIX_DEC_PLACES.ToString
                                Me._eNumberAccuracy = eACCURACY.SIX_DEC_PLACES
                        End Select
                    Case "PARAM_ENTRY"
                        xmlReader.Read()
                        pstrParameterEntry = xmlReader.Value
                        ' Only this setting is upper-cased before matching; the language, units
                        ' and accuracy values must match the enum names exactly.
                        Select Case pstrParameterEntry.ToUpper
                            Case ePARAM_ENTRY.GLOBAL_ALL_MATERIALS.ToString
                                Me._eParameterEntry = ePARAM_ENTRY.GLOBAL_ALL_MATERIALS
                            Case ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL.ToString
                                Me._eParameterEntry = ePARAM_ENTRY.LOCAL_CURRENT_MATERIAL
                        End Select
                    Case "CURRENT"
                        xmlReader.Read()
                        ' ReadContentAsDecimal leaves the reader on the closing tag, which the
                        ' next Read steps past.
                        Current = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case "MATERIALS_SECTION"
                        Me.ReadMaterials_Section(xmlReader)
                End Select
            ElseIf xmlReader.Name = "TRC_MATERIAL_PROPERTIES" Then
                ' Stops at the root's closing tag, so anything after it in the file is ignored.
                Exit While
            End If
        End While
        ' This also closes the reader that ReadMaterialsData opened.
        xmlReader.Close()
    End Sub
    Private Sub ReadMaterials_Section(ByRef xmlReader As XmlTextReader)
        ' These values are declared outside the loop and never reset, so a record that lacks a
        ' field takes that field from the previous record; the first record falls back to zero or
        ' empty.
        Dim l As Single
        Dim rho As Single
        Dim t1 As Single
        Dim W1 As Single
        Dim W2 As Single
        Dim strImageName As String
        Dim pMatName As String = ""
        Dim _eMaterialType As eMATERIALTYPE
        Dim xmlElementName As String
        Dim pstrMatType As String
        Dim ImgBitmap As Bitmap
        Dim newMaterialItem As CMaterial
        While (xmlReader.Read())
            If xmlReader.NodeType <> XmlNodeType.EndElement Then
                xmlElementName = xmlReader.Name
                Select Case (xmlElementName)
                    ' A record's start tag needs no action, because its fields are collected as
                    ' they arrive.
                    Case MATERIAL_RECORD
                    Case MATERIAL_NAME
                        xmlReader.Read()
                        pMatName = xmlReader.ReadContentAsString
                    Case MATERIAL_RESISTIVITY
                        xmlReader.Read()
                        rho = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case MATERIAL_W1
                        xmlReader.Read()
                        W1 = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case MATERIAL_W2
                        xmlReader.Read()
                        W2 = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case MATERIAL_T1
                        xmlReader.Read()
                        t1 = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case MATERIAL_LENGTH
                        xmlReader.Read()
                        l = Convert.ToSingle(xmlReader.ReadContentAsDecimal)
                    Case MATERIAL_TYPE
                        xmlReader.Read()
                        pstrMatType = xmlReader.ReadContentAsString
                        ' An unrecognised type keeps whatever type the previous record had, or
                        ' DEFAULT_MATERIAL for the first.
                        Select Case pstrMatType.ToUpper
                            Case "DEFAULT_MATERIAL"
                                _eMaterialType = eMATERIALTYPE.DEFAULT_MATERIAL
                            Case "USER_DEFINED"
                                _eMaterialType = eMATERIALTYPE.USER_DEFINED
                        End Select
                    Case MATERIAL_IMAGENAME
                        xmlReader.Read()
                        strImageName = xmlReader.ReadContentAsString
                        'attempt to load the image
                        'try find the image file name in our default images library
                        ImgBitmap = Me.MaterialImages.GetImage_From_ImageName(strImageName)
                        newMaterialItem = New CMaterial(pMatName, rho, ImgBitmap, strImageName, _eMaterialType, W1, W2, t1, l)
                        _tempMaterialColl.Add(newMaterialItem)
                        ' Merging by name means a saved material updates the default that has the
                        ' same name instead of appearing twice.
                        UpdateMaterialData(newMaterialItem)
                End Select
            ElseIf xmlReader.NodeType = XmlNodeType.EndElement And xmlReader.Name = "MATERIALS_SECTION" Then
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' An existing entry with the same name is updated field by field, so it keeps its place in the
    ''' list and any references held to it. Otherwise the material is appended. If the file repeats
    ''' a name, the last record wins. A saved name that differs from the localized default name is
    ''' added as a new entry.
    ''' </summary>
    Private Sub UpdateMaterialData(ByVal mat As CMaterial)
        Dim _existingMaterialFound As Boolean = False
        For Each irow As CMaterial In MaterialCollection
            If irow.MaterialName = mat.MaterialName Then
                irow.Length = mat.Length
                irow.MaterialImage = mat.MaterialImage
                irow.MaterialImageName = mat.MaterialImageName
                irow.MaterialName = mat.MaterialName
                irow.Resistivity = mat.Resistivity
                irow.T1 = mat.T1
                irow.Type = mat.Type
                irow.W1 = mat.W1
                irow.W2 = mat.W2
                _existingMaterialFound = True
                Exit For
            End If
        Next irow
        If _existingMaterialFound = False Then
            MaterialCollection.Add(mat)
        End If
    End Sub

    ''' <summary>
    ''' Custom .NET numeric formats with at least one integer digit and a fixed number of decimals;
    ''' with three places, 0.40941 formats as "0.409". An accuracy not listed here returns an empty
    ''' format string.
    ''' </summary>
    Public Function GetNumberAccuracyFormat() As String
        Dim _formatstr As String = ""
        Select Case _eNumberAccuracy
            Case mConstants.eACCURACY.ONE_DEC_PLACES
                _formatstr = "###0.0"
            Case mConstants.eACCURACY.TWO_DEC_PLACES
                _formatstr = "###0.00"
            Case mConstants.eACCURACY.THREE_DEC_PLACES
                _formatstr = "###0.000"
            Case mConstants.eACCURACY.FOUR_DEC_PLACES
                _formatstr = "###0.0000"
            Case mConstants.eACCURACY.FIVE_DEC_PLACES
                _formatstr = "###0.00000"
            Case mConstants.eACCURACY.SIX_DEC_PLACES
                _formatstr = "###0.000000"
        End Select
        Return _formatstr
    End Function

End Class
