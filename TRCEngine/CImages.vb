''' <summary>
''' The material pictures: the seven default materials, eleven generic pictures for materials the
''' user adds, and a small copy of each generic picture for the add and edit dialogs. The art is
''' missing, so each picture is its own blank placeholder, sized as the forms show it.
''' </summary>
Public Class CImages
    Public ReadOnly Property Def_Aluminium As New Bitmap(400, 250)
    Public ReadOnly Property Def_Copper As New Bitmap(400, 250)
    Public ReadOnly Property Def_Gold As New Bitmap(400, 250)
    Public ReadOnly Property Def_Lead As New Bitmap(400, 250)
    Public ReadOnly Property Def_Nickel As New Bitmap(400, 250)
    Public ReadOnly Property Def_Silver As New Bitmap(400, 250)
    Public ReadOnly Property Def_Tin As New Bitmap(400, 250)
    Public ReadOnly Property Generic01 As New Bitmap(400, 250)
    Public ReadOnly Property Generic02 As New Bitmap(400, 250)
    Public ReadOnly Property Generic03 As New Bitmap(400, 250)
    Public ReadOnly Property Generic04 As New Bitmap(400, 250)
    Public ReadOnly Property Generic05 As New Bitmap(400, 250)
    Public ReadOnly Property Generic06 As New Bitmap(400, 250)
    Public ReadOnly Property Generic07 As New Bitmap(400, 250)
    Public ReadOnly Property Generic08 As New Bitmap(400, 250)
    Public ReadOnly Property Generic09 As New Bitmap(400, 250)
    Public ReadOnly Property Generic10 As New Bitmap(400, 250)
    Public ReadOnly Property Generic11 As New Bitmap(400, 250)
    Public ReadOnly Property Generic01_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic02_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic03_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic04_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic05_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic06_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic07_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic08_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic09_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic10_Small_NoLabel As New Bitmap(250, 174)
    Public ReadOnly Property Generic11_Small_NoLabel As New Bitmap(250, 174)

    ''' <summary>
    ''' Turns an image file name saved in trcconfig.cfg back into its picture; Nothing when the name
    ''' is none of the program's own.
    ''' </summary>
    Public Function GetImage_From_ImageName(ByVal pstrImageName As String) As Bitmap
        Select Case pstrImageName
            Case "_aluminium.png" : Return Def_Aluminium
            Case "_copper.png" : Return Def_Copper
            Case "_gold.png" : Return Def_Gold
            Case "_lead.png" : Return Def_Lead
            Case "_nickel.png" : Return Def_Nickel
            Case "_silver.png" : Return Def_Silver
            Case "_tin.png" : Return Def_Tin
            Case "generic01.png" : Return Generic01
            Case "generic02.png" : Return Generic02
            Case "generic03.png" : Return Generic03
            Case "generic04.png" : Return Generic04
            Case "generic05.png" : Return Generic05
            Case "generic06.png" : Return Generic06
            Case "generic07.png" : Return Generic07
            Case "generic08.png" : Return Generic08
            Case "generic09.png" : Return Generic09
            Case "generic10.png" : Return Generic10
            Case "generic11.png" : Return Generic11
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Turns "generic01.png" ... "generic11.png" into the picture's index 0 ... 10; any other name
    ''' gives the first picture, 0.
    ''' </summary>
    Public Function GetGenericImageIndex_From_ImageName(ByVal pstrImageName As String) As Integer
        Select Case pstrImageName
            Case "generic01.png" : Return 0
            Case "generic02.png" : Return 1
            Case "generic03.png" : Return 2
            Case "generic04.png" : Return 3
            Case "generic05.png" : Return 4
            Case "generic06.png" : Return 5
            Case "generic07.png" : Return 6
            Case "generic08.png" : Return 7
            Case "generic09.png" : Return 8
            Case "generic10.png" : Return 9
            Case "generic11.png" : Return 10
        End Select
        Return 0
    End Function
End Class
