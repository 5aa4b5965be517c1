''' <summary>
''' Fills Info and LotusInfo with a model's catalogue data: six heights from 73 to 205 that share
''' six lengths, and a connection list per height derived from those heights. Initialize must run
''' before Info is read, because it replaces both descriptors. The height list is the single source
''' here, since the connection table is sized and labelled from it.
''' </summary>
Public Class csSaniLouvre
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Sani Louvre"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SLOW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(5)
        Info.uDimensionType(0).uHeight(0).iHeight = 73
        Info.uDimensionType(0).uHeight(1).iHeight = 93
        Info.uDimensionType(0).uHeight(2).iHeight = 119
        Info.uDimensionType(0).uHeight(3).iHeight = 139
        Info.uDimensionType(0).uHeight(4).iHeight = 178
        Info.uDimensionType(0).uHeight(5).iHeight = 205
        ' Every height gets the same six lengths, from 40 to 100, each in its own newly allocated
        ' array.
        For li_height As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(li_height).iLength(5)
            Info.uDimensionType(0).uHeight(li_height).iLength(0) = 40
            Info.uDimensionType(0).uHeight(li_height).iLength(1) = 50
            Info.uDimensionType(0).uHeight(li_height).iLength(2) = 60
            Info.uDimensionType(0).uHeight(li_height).iLength(3) = 70
            Info.uDimensionType(0).uHeight(li_height).iLength(4) = 80
            Info.uDimensionType(0).uHeight(li_height).iLength(5) = 100
        Next

        ' This must follow the height setup. UBound 5 gives six connection entries, and each
        ' copies its matching height: entry 2 carries 119.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For li_height As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(li_height).iHeight = Info.uDimensionType(0).uHeight(li_height).iHeight
        Next

        ' All six entries receive the same ten connection codes; the last two, "11" and "88", do
        ' not appear in the free-standing variants.
        For li_index As Integer = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(li_index).sConnection(9)
            Info.sConnection(li_index).sConnection(0) = "18"
            Info.sConnection(li_index).sConnection(1) = "81"
            Info.sConnection(li_index).sConnection(2) = "45"
            Info.sConnection(li_index).sConnection(3) = "54"
            Info.sConnection(li_index).sConnection(4) = "32"
            Info.sConnection(li_index).sConnection(5) = "67"
            Info.sConnection(li_index).sConnection(6) = "41"
            Info.sConnection(li_index).sConnection(7) = "58"
            Info.sConnection(li_index).sConnection(8) = "11"
            Info.sConnection(li_index).sConnection(9) = "88"
        Next
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


End Class
