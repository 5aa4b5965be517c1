''' <summary>
''' Sets up a product offered as a single and a double dimension type, each with heights 121 and 182
''' and the one length 50, plus four connection codes per height. Only Initialize is overridden, so
''' codes and pricing come from the inherited csRendario methods.
''' </summary>
Public Class csTaboeSani
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Taboe Sani"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "TS*W"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}

        ReDim Info.sConnection(1)
        'One Height
        Info.sConnection(0).iHeight = 121
        ' These connection heights are assigned by hand rather than copied from uDimensionType, so
        ' they have to be kept equal to the 121 and 182 set below.
        Info.sConnection(1).iHeight = 182
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(3)

            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "45"
            Info.sConnection(i).sConnection(3) = "54"
        Next
        '---Lenght
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE
        ' The loop gives both dimension types identical height and length tables; only their sType
        ' values tell them apart.
        For j = 0 To 1
            '---Height
            ReDim Info.uDimensionType(j).uHeight(1)
            Info.uDimensionType(j).uHeight(0).iHeight = 121
            Info.uDimensionType(j).uHeight(1).iHeight = 182
            ReDim Info.uDimensionType(j).uHeight(0).iLength(0)
            Info.uDimensionType(j).uHeight(0).iLength(0) = 50
            ReDim Info.uDimensionType(j).uHeight(1).iLength(0)
            Info.uDimensionType(j).uHeight(1).iLength(0) = 50
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


    
End Class
