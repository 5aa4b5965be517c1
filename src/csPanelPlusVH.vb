''' <summary>
''' Fills the inherited Info and LotusInfo descriptors with the fixed catalogue data of one model.
''' It has a single dimension type "11" with seven heights from 180 to 300 in steps of 20, and every
''' height offers the same twelve lengths. A connection table keyed by height is then built from
''' those heights. Initialize must run before anything reads Info, because it replaces both
''' descriptors with new instances and so discards anything stored in them earlier.
''' </summary>
Public Class csPanelPlusVH
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Panel Plus Vertical"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PPVW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(0)
        Info.uDimensionType(0).sType = "11"

        ' The loop runs to UBound, so adding another dimension type to the ReDim above would give
        ' it the same seven heights and twelve lengths with no further edits.
        For li_vh As Integer = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(li_vh).uHeight(6)
            Info.uDimensionType(li_vh).uHeight(0).iHeight = 180
            Info.uDimensionType(li_vh).uHeight(1).iHeight = 200
            Info.uDimensionType(li_vh).uHeight(2).iHeight = 220
            Info.uDimensionType(li_vh).uHeight(3).iHeight = 240
            Info.uDimensionType(li_vh).uHeight(4).iHeight = 260
            Info.uDimensionType(li_vh).uHeight(5).iHeight = 280
            Info.uDimensionType(li_vh).uHeight(6).iHeight = 300
            For li_height As Integer = 0 To UBound(Info.uDimensionType(li_vh).uHeight)
                ' ReDim without Preserve allocates a fresh twelve-slot array for each height, so
                ' every height holds its own copy of the length list rather than sharing one.
                ReDim Info.uDimensionType(li_vh).uHeight(li_height).iLength(11)
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(0) = 24
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(1) = 31
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(2) = 37
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(3) = 43
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(4) = 50
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(5) = 56
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(6) = 62
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(7) = 69
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(8) = 75
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(9) = 81
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(10) = 87
                Info.uDimensionType(li_vh).uHeight(li_height).iLength(11) = 94
            Next
        Next
        ' The size comes from type 0's height list, so this must follow the height setup. With
        ' seven heights UBound is 6, seven connection entries are made, and each copies the
        ' matching height: entry 3 carries 240.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For li_height As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(li_height).iHeight = Info.uDimensionType(0).uHeight(li_height).iHeight
        Next
        ' Every height receives the same five connection codes, and each entry gets a newly
        ' allocated array.
        For li_index As Integer = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(li_index).sConnection(4)
            Info.sConnection(li_index).sConnection(0) = "MM"
            Info.sConnection(li_index).sConnection(1) = "18"
            Info.sConnection(li_index).sConnection(2) = "81"
            Info.sConnection(li_index).sConnection(3) = "45"
            Info.sConnection(li_index).sConnection(4) = "54"
        Next
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
