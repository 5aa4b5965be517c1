''' <summary>
''' Fills in the catalogue data for one Rendario product: its names, the code prefix and suffix, and
''' a table of five dimension types. Each type has one height and the same six lengths. Only
''' Initialize is overridden here, so everything else comes from csRendario.
''' </summary>
Public Class csBIWDBE
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        ' Initialize replaces Info and LotusInfo with new instances, so calling it again throws
        ' away the table built by any earlier call.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Build-In-Wall DBE"
        Info.sFullName = "Радиатор Rendario " + Info.sName
        Info.sPrefix = "BIUW"
        Info.sSuffix = "/DBE"

        'Размеры.........................................................................
        ReDim Info.uDimensionType(4)

        ' Index 0 (type "10") gets height 20 below, while indexes 1 to 4 get height 50 in the
        ' loop, so the order of these entries decides which type gets which height.
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "06"
        Info.uDimensionType(2).sType = "11"
        Info.uDimensionType(3).sType = "16"
        Info.uDimensionType(4).sType = "21"


        'Тип 1.........................................
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 20

        ReDim Info.uDimensionType(0).uHeight(0).iLength(5)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 53
        Info.uDimensionType(0).uHeight(0).iLength(1) = 73
        Info.uDimensionType(0).uHeight(0).iLength(2) = 93
        Info.uDimensionType(0).uHeight(0).iLength(3) = 113
        Info.uDimensionType(0).uHeight(0).iLength(4) = 133
        Info.uDimensionType(0).uHeight(0).iLength(5) = 173

        Dim i As Integer
        ' The loop starts at 1 because type 0 was already filled in above with its own height. The
        ' six lengths match those of type 0.
        For i = 1 To 4
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 50

            ReDim Info.uDimensionType(i).uHeight(0).iLength(5)
            Info.uDimensionType(i).uHeight(0).iLength(0) = 53
            Info.uDimensionType(i).uHeight(0).iLength(1) = 73
            Info.uDimensionType(i).uHeight(0).iLength(2) = 93
            Info.uDimensionType(i).uHeight(0).iLength(3) = 113
            Info.uDimensionType(i).uHeight(0).iLength(4) = 133
            Info.uDimensionType(i).uHeight(0).iLength(5) = 173
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub
End Class
