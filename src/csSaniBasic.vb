''' <summary>
''' Fills Info and LotusInfo with a model's catalogue data: four heights, each with its own
''' connection list, and one dimension type whose length choices depend on the height. Initialize
''' must run before Info is read, because it replaces both descriptors with new instances.
''' </summary>
Public Class csSaniBasic
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Sani Basic"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SBAW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ' These four heights repeat the dimension heights set below but are typed in separately,
        ' so the two lists must be kept in step by hand.
        ReDim Info.sConnection(3)
        Info.sConnection(0).iHeight = 94
        Info.sConnection(1).iHeight = 132
        Info.sConnection(2).iHeight = 170
        Info.sConnection(3).iHeight = 198
        ' Every height receives the same six connection codes, each in a newly allocated array.
        For li_index As Integer = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(li_index).sConnection(5)
            Info.sConnection(li_index).sConnection(0) = "18"
            Info.sConnection(li_index).sConnection(1) = "81"
            Info.sConnection(li_index).sConnection(2) = "45"
            Info.sConnection(li_index).sConnection(3) = "54"
            Info.sConnection(li_index).sConnection(4) = "11"
            Info.sConnection(li_index).sConnection(5) = "88"
        Next

        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(3)
        Info.uDimensionType(0).uHeight(0).iHeight = 94
        Info.uDimensionType(0).uHeight(1).iHeight = 132
        Info.uDimensionType(0).uHeight(2).iHeight = 170
        Info.uDimensionType(0).uHeight(3).iHeight = 198
        ' Only the first three heights (94, 132 and 170) get lengths 50, 60 and 75; the last
        ' height is handled after the loop.
        For li_height As Integer = 0 To 2
            ReDim Info.uDimensionType(0).uHeight(li_height).iLength(2)
            Info.uDimensionType(0).uHeight(li_height).iLength(0) = 50
            Info.uDimensionType(0).uHeight(li_height).iLength(1) = 60
            Info.uDimensionType(0).uHeight(li_height).iLength(2) = 75
        Next
        ' Height 198 offers only 60 and 75, so index 0 at this height means 60, not 50.
        ReDim Info.uDimensionType(0).uHeight(3).iLength(1)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 60
        Info.uDimensionType(0).uHeight(3).iLength(1) = 75
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
