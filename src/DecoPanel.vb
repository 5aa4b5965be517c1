' Defines four Deco Panel radiator products for the csRendario base: horizontal and vertical, each
' in a W-prefixed and a free-standing F-prefixed form. Each class overrides only Initialize, so
' codes, search codes and calculations come from the base class working on the catalogue set here.
' Initialize builds the same shape every time: single and double dimension types sharing one
' height and length table, then one connection entry per height with an identical code list. None
' of these classes sets bVersion or attaches a version list to its heights.
Imports CalleTix.csRendario

''' <summary>
''' Horizontal panel: twelve heights from 28 to 97, each with eleven lengths from 100 to 300 in
''' steps of 20, and eight connection codes.
''' </summary>
Public Class csDecoPanelH
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        ' Info and LotusInfo are replaced on each call, so the catalogue is rebuilt from scratch.
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Panel Horizontal"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        ' No search prefix is set here, so sSearchPrefix keeps whatever New PRODUCT_DESC gives it,
        ' unlike the free-standing classes, which copy sPrefix.
        Info.sPrefix = "PH*W"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' ReDim(11) gives twelve heights; every later loop sizes itself from UBound of this array.
        ReDim Info.uDimensionType(0).uHeight(11)
        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 28
        Info.uDimensionType(0).uHeight(1).iHeight = 34
        Info.uDimensionType(0).uHeight(2).iHeight = 40
        Info.uDimensionType(0).uHeight(3).iHeight = 47
        Info.uDimensionType(0).uHeight(4).iHeight = 53
        Info.uDimensionType(0).uHeight(5).iHeight = 59
        Info.uDimensionType(0).uHeight(6).iHeight = 66
        Info.uDimensionType(0).uHeight(7).iHeight = 72
        Info.uDimensionType(0).uHeight(8).iHeight = 78
        Info.uDimensionType(0).uHeight(9).iHeight = 84
        Info.uDimensionType(0).uHeight(10).iHeight = 91
        Info.uDimensionType(0).uHeight(11).iHeight = 97
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Each height gets its own 11-element length array holding the same values.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(10)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 100
            Info.uDimensionType(0).uHeight(i).iLength(1) = 120
            Info.uDimensionType(0).uHeight(i).iLength(2) = 140
            Info.uDimensionType(0).uHeight(i).iLength(3) = 160
            Info.uDimensionType(0).uHeight(i).iLength(4) = 180
            Info.uDimensionType(0).uHeight(i).iLength(5) = 200
            Info.uDimensionType(0).uHeight(i).iLength(6) = 220
            Info.uDimensionType(0).uHeight(i).iLength(7) = 240
            Info.uDimensionType(0).uHeight(i).iLength(8) = 260
            Info.uDimensionType(0).uHeight(i).iLength(9) = 280
            Info.uDimensionType(0).uHeight(i).iLength(10) = 300
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        ' Index 1 is a structure copy of index 0, so both types share one uHeight array and only
        ' sType tells them apart. The single type must be fully filled before this copy.
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' sConnection(i) mirrors uHeight(i), so the two arrays keep the same length and order.
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' Eight codes per height, identical for all heights.
            ReDim Info.sConnection(i).sConnection(7)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "32"
            Info.sConnection(i).sConnection(3) = "67"
            Info.sConnection(i).sConnection(4) = "37"
            Info.sConnection(i).sConnection(5) = "62"
            Info.sConnection(i).sConnection(6) = "11"
            Info.sConnection(i).sConnection(7) = "88"
        Next i

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class

''' <summary>
''' Free-standing horizontal panel: the four lowest heights of csDecoPanelH (28 to 47), the same
''' eleven lengths and four connection codes.
''' </summary>
Public Class csDecoPanelHFS
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Panel Horizontal Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PH*F"
        ' The search prefix equals the product prefix, so both codes start from the same pattern.
        Info.sSearchPrefix = Info.sPrefix
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' ReDim(3) gives four heights.
        ReDim Info.uDimensionType(0).uHeight(3)
        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 28
        Info.uDimensionType(0).uHeight(1).iHeight = 34
        Info.uDimensionType(0).uHeight(2).iHeight = 40
        Info.uDimensionType(0).uHeight(3).iHeight = 47
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(10)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 100
            Info.uDimensionType(0).uHeight(i).iLength(1) = 120
            Info.uDimensionType(0).uHeight(i).iLength(2) = 140
            Info.uDimensionType(0).uHeight(i).iLength(3) = 160
            Info.uDimensionType(0).uHeight(i).iLength(4) = 180
            Info.uDimensionType(0).uHeight(i).iLength(5) = 200
            Info.uDimensionType(0).uHeight(i).iLength(6) = 220
            Info.uDimensionType(0).uHeight(i).iLength(7) = 240
            Info.uDimensionType(0).uHeight(i).iLength(8) = 260
            Info.uDimensionType(0).uHeight(i).iLength(9) = 280
            Info.uDimensionType(0).uHeight(i).iLength(10) = 300
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' Four codes per height, identical for all heights.
            ReDim Info.sConnection(i).sConnection(3)
            Info.sConnection(i).sConnection(0) = "32"
            Info.sConnection(i).sConnection(1) = "67"
            Info.sConnection(i).sConnection(2) = "27"
            Info.sConnection(i).sConnection(3) = "72"
        Next i

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class

''' <summary>
''' Vertical panel: eleven heights from 120 to 300, and eighteen lengths that repeat the
''' csDecoPanelH heights 28 to 97 and extend them to 135. It has fifteen connection codes.
''' </summary>
Public Class csDecoPanelV
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Panel Vertical"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        ' As in csDecoPanelH, no search prefix is set.
        Info.sPrefix = "PV*W"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' ReDim(10) gives eleven heights, including 192 between 180 and 200.
        ReDim Info.uDimensionType(0).uHeight(10)
        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 120
        Info.uDimensionType(0).uHeight(1).iHeight = 140
        Info.uDimensionType(0).uHeight(2).iHeight = 160
        Info.uDimensionType(0).uHeight(3).iHeight = 180
        Info.uDimensionType(0).uHeight(4).iHeight = 192
        Info.uDimensionType(0).uHeight(5).iHeight = 200
        Info.uDimensionType(0).uHeight(6).iHeight = 220
        Info.uDimensionType(0).uHeight(7).iHeight = 240
        Info.uDimensionType(0).uHeight(8).iHeight = 260
        Info.uDimensionType(0).uHeight(9).iHeight = 280
        Info.uDimensionType(0).uHeight(10).iHeight = 300
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' ReDim(17) gives eighteen lengths per height; raising the bound without adding
            ' assignments would leave trailing entries at 0.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(17)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 28
            Info.uDimensionType(0).uHeight(i).iLength(1) = 34
            Info.uDimensionType(0).uHeight(i).iLength(2) = 40
            Info.uDimensionType(0).uHeight(i).iLength(3) = 47
            Info.uDimensionType(0).uHeight(i).iLength(4) = 53
            Info.uDimensionType(0).uHeight(i).iLength(5) = 59
            Info.uDimensionType(0).uHeight(i).iLength(6) = 66
            Info.uDimensionType(0).uHeight(i).iLength(7) = 72
            Info.uDimensionType(0).uHeight(i).iLength(8) = 78
            Info.uDimensionType(0).uHeight(i).iLength(9) = 84
            Info.uDimensionType(0).uHeight(i).iLength(10) = 91
            Info.uDimensionType(0).uHeight(i).iLength(11) = 97
            Info.uDimensionType(0).uHeight(i).iLength(12) = 103
            Info.uDimensionType(0).uHeight(i).iLength(13) = 110
            Info.uDimensionType(0).uHeight(i).iLength(14) = 116
            Info.uDimensionType(0).uHeight(i).iLength(15) = 122
            Info.uDimensionType(0).uHeight(i).iLength(16) = 129
            Info.uDimensionType(0).uHeight(i).iLength(17) = 135
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' Fifteen codes per height, the same list csDecoLouvreVFS uses.
            ReDim Info.sConnection(i).sConnection(14)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "18"
            Info.sConnection(i).sConnection(2) = "81"
            Info.sConnection(i).sConnection(3) = "45"
            Info.sConnection(i).sConnection(4) = "54"
            Info.sConnection(i).sConnection(5) = "32"
            Info.sConnection(i).sConnection(6) = "67"
            Info.sConnection(i).sConnection(7) = "41"
            Info.sConnection(i).sConnection(8) = "58"
            Info.sConnection(i).sConnection(9) = "51"
            Info.sConnection(i).sConnection(10) = "48"
            Info.sConnection(i).sConnection(11) = "22"
            Info.sConnection(i).sConnection(12) = "77"
            Info.sConnection(i).sConnection(13) = "LL"
            Info.sConnection(i).sConnection(14) = "RR"
        Next i

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class

''' <summary>
''' Free-standing vertical panel: the same eleven heights as csDecoPanelV and the same fifteen
''' connection codes, but only fourteen lengths, 53 to 135, the tail of that class's list.
''' </summary>
Public Class csDecoPanelVFS
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Panel Vertical Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PV*F"
        ' The search prefix equals the product prefix, as in csDecoPanelHFS.
        Info.sSearchPrefix = Info.sPrefix
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ReDim Info.uDimensionType(0).uHeight(10)
        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 120
        Info.uDimensionType(0).uHeight(1).iHeight = 140
        Info.uDimensionType(0).uHeight(2).iHeight = 160
        Info.uDimensionType(0).uHeight(3).iHeight = 180
        Info.uDimensionType(0).uHeight(4).iHeight = 192
        Info.uDimensionType(0).uHeight(5).iHeight = 200
        Info.uDimensionType(0).uHeight(6).iHeight = 220
        Info.uDimensionType(0).uHeight(7).iHeight = 240
        Info.uDimensionType(0).uHeight(8).iHeight = 260
        Info.uDimensionType(0).uHeight(9).iHeight = 280
        Info.uDimensionType(0).uHeight(10).iHeight = 300
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Lengths start at 53, the fifth entry of the csDecoPanelV list, so 28 to 47 are not
            ' offered free-standing.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(13)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 53
            Info.uDimensionType(0).uHeight(i).iLength(1) = 59
            Info.uDimensionType(0).uHeight(i).iLength(2) = 66
            Info.uDimensionType(0).uHeight(i).iLength(3) = 72
            Info.uDimensionType(0).uHeight(i).iLength(4) = 78
            Info.uDimensionType(0).uHeight(i).iLength(5) = 84
            Info.uDimensionType(0).uHeight(i).iLength(6) = 91
            Info.uDimensionType(0).uHeight(i).iLength(7) = 97
            Info.uDimensionType(0).uHeight(i).iLength(8) = 103
            Info.uDimensionType(0).uHeight(i).iLength(9) = 110
            Info.uDimensionType(0).uHeight(i).iLength(10) = 116
            Info.uDimensionType(0).uHeight(i).iLength(11) = 122
            Info.uDimensionType(0).uHeight(i).iLength(12) = 129
            Info.uDimensionType(0).uHeight(i).iLength(13) = 135
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' The array literal is evaluated on each pass, so every height gets its own 15-element
            ' array, matching what the ReDim-and-assign form gives elsewhere. The literal sets the
            ' size, so no ReDim is needed.
            Info.sConnection(i).sConnection = New String() {"MM", _
                                                            "18", _
                                                            "81", _
                                                            "45", _
                                                            "54", _
                                                            "32", _
                                                            "67", _
                                                            "41", _
                                                            "58", _
                                                            "51", _
                                                            "48", _
                                                            "22", _
                                                            "77", _
                                                            "LL", _
                                                            "RR"}
        Next i

        ' Group and discount get the same label in all four panel classes.
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


End Class
