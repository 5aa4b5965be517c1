''' <summary>
''' Configures a radiator model by overriding Initialize, which replaces Info and LotusInfo with new
''' objects each time it runs. Colours come from the shared RENDARIO_ALL_COLORS list, with three
''' codes marked as standard. Both tables are keyed by height: connections for 180, 200 and 220, and
''' sizes for 180 and 200 under a single dimension type.
''' </summary>
Public Class csTetra
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Tetra Wall"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "TETW"

        'возможные цвета
        Info.sColor = RENDARIO_ALL_COLORS

        'cтандартные цвета изделия
        Info.sStandartColors = New String() {"001", "017", "333"}

        'см авиалинии
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 200
        Info.sConnection(2).iHeight = 220
        For i1 As Integer = 0 To UBound(Info.sConnection)
            ' An upper bound of 2 holds three connection codes, the same three for every height.
            ReDim Info.sConnection(i1).sConnection(2)
            Info.sConnection(i1).sConnection(0) = "MM"
            Info.sConnection(i1).sConnection(1) = "45"
            Info.sConnection(i1).sConnection(2) = "54"
        Next

        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 200

        ' Each height gets its own five-element length array, from 33 to 67, so the values match
        ' but the arrays are separate objects.
        For i1 As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i1).iLength(4)
            Info.uDimensionType(0).uHeight(i1).iLength(0) = 33
            Info.uDimensionType(0).uHeight(i1).iLength(1) = 41
            Info.uDimensionType(0).uHeight(i1).iLength(2) = 50
            Info.uDimensionType(0).uHeight(i1).iLength(3) = 58
            Info.uDimensionType(0).uHeight(i1).iLength(4) = 67
        Next

        'Lotus inf о этом изделии
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
