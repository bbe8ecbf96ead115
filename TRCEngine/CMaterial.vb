Imports TRCEngine.mConstants

''' <summary>
''' One material: its name, resistivity in ohm metres, picture and the track dimensions W1, W2,
''' T1 and Length, held in the engine's current units.
''' </summary>
Public Class CMaterial
    ''' <summary>
    ''' Backing fields: the constructor fills all nine, and afterwards only the matching property
    ''' setters change them; nothing here checks, converts or defaults a value.
    ''' </summary>
    Private _strMaterialName As String
    Private _sngResistivity As Single
    ''' <summary>
    ''' Held by reference, so materials given the same bitmap share one object; the engine's tests
    ''' expect it to be the very picture from the engine's CImages.
    ''' </summary>
    Private _bmpMaterialImage As Bitmap
    ''' <summary>
    ''' Kept beside the bitmap because the name is what gets saved and read back, and CImages maps
    ''' it to a picture again; setting one property does not update the other.
    ''' </summary>
    Private _strMaterialImageName As String
    Private _eType As eMATERIALTYPE
    ''' <summary>
    ''' W1, W2, T1 and Length mean something only together with the engine's current unit; the
    ''' engine's ConvertUnits rewrites them when that unit changes.
    ''' </summary>
    Private _sngW1 As Single
    Private _sngW2 As Single
    Private _sngT1 As Single
    Private _sngLength As Single

    ''' <summary>
    ''' Arguments are stored in the order given; the caller supplies both the bitmap and its name,
    ''' so the two must match.
    ''' </summary>
    Public Sub New(ByVal pstrMaterialName As String, ByVal psngResistivity As Single, ByVal pbmpMaterialImage As Bitmap, ByVal pstrMaterialImageName As String, ByVal peType As eMATERIALTYPE, ByVal psngW1 As Single, ByVal psngW2 As Single, ByVal psngT1 As Single, ByVal psngLength As Single)
        _strMaterialName = pstrMaterialName
        _sngResistivity = psngResistivity
        _bmpMaterialImage = pbmpMaterialImage
        _strMaterialImageName = pstrMaterialImageName
        _eType = peType
        _sngW1 = psngW1
        _sngW2 = psngW2
        _sngT1 = psngT1
        _sngLength = psngLength
    End Sub

    Public Property MaterialName() As String
        Get
            Return _strMaterialName
        End Get
        Set(ByVal Value As String)
            _strMaterialName = Value
        End Set
    End Property
    Public Property Resistivity() As Single
        Get
            Return _sngResistivity
        End Get
        Set(ByVal Value As Single)
            _sngResistivity = Value
        End Set
    End Property
    Public Property MaterialImage() As Bitmap
        Get
            Return _bmpMaterialImage
        End Get
        Set(ByVal Value As Bitmap)
            _bmpMaterialImage = Value
        End Set
    End Property
    Public Property MaterialImageName() As String
        Get
            Return _strMaterialImageName
        End Get
        Set(ByVal Value As String)
            _strMaterialImageName = Value
        End Set
    End Property
    Public Property Type() As eMATERIALTYPE
        Get
            Return _eType
        End Get
        Set(ByVal Value As eMATERIALTYPE)
            _eType = Value
        End Set
    End Property
    Public Property W1() As Single
        Get
            Return _sngW1
        End Get
        Set(ByVal Value As Single)
            _sngW1 = Value
        End Set
    End Property
    Public Property W2() As Single
        Get
            Return _sngW2
        End Get
        Set(ByVal Value As Single)
            _sngW2 = Value
        End Set
    End Property
    Public Property T1() As Single
        Get
            Return _sngT1
        End Get
        Set(ByVal Value As Single)
            _sngT1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Zero is accepted, and the engine's tests expect all four dimensions at zero to give a
    ''' resistance of 0.
    ''' </summary>
    Public Property Length() As Single
        Get
            Return _sngLength
        End Get
        Set(ByVal Value As Single)
            _sngLength = Value
        End Set
    End Property
End Class
