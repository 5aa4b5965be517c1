''' <summary>
''' Fills Info and LotusInfo with a model's catalogue data: two heights, 178 and 205, that share six
''' lengths, and a connection list per height derived from those heights. Initialize must run before
''' Info is read, because it replaces both descriptors with new instances.
''' </summary>
Public Class csSaniLouvreFSP
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Sani Louvre Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SLOS"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 178
        Info.uDimensionType(0).uHeight(1).iHeight = 205
        ' Both heights receive lengths 40, 50, 60, 70, 80 and 100; the ReDim gives each height its
        ' own array.
        For li_height As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(li_height).iLength(5)
            Info.uDimensionType(0).uHeight(li_height).iLength(0) = 40
            Info.uDimensionType(0).uHeight(li_height).iLength(1) = 50
            Info.uDimensionType(0).uHeight(li_height).iLength(2) = 60
            Info.uDimensionType(0).uHeight(li_height).iLength(3) = 70
            Info.uDimensionType(0).uHeight(li_height).iLength(4) = 80
            Info.uDimensionType(0).uHeight(li_height).iLength(5) = 100
        Next

        ' The connection table depends on the heights above, so this order matters. Two heights
        ' give UBound 1, and entry 0 carries 178 while entry 1 carries 205.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For li_height As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(li_height).iHeight = Info.uDimensionType(0).uHeight(li_height).iHeight
        Next

        ' Every entry is given the same eight connection codes in a newly allocated array.
        For li_index As Integer = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(li_index).sConnection(7)
            Info.sConnection(li_index).sConnection(0) = "18"
            Info.sConnection(li_index).sConnection(1) = "81"
            Info.sConnection(li_index).sConnection(2) = "45"
            Info.sConnection(li_index).sConnection(3) = "54"
            Info.sConnection(li_index).sConnection(4) = "32"
            Info.sConnection(li_index).sConnection(5) = "67"
            Info.sConnection(li_index).sConnection(6) = "41"
            Info.sConnection(li_index).sConnection(7) = "58"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
