''' <summary>
''' Fills in the product description for two variants that override only Initialize, so codes and
''' pricing come from the inherited csRendario methods. Initialize replaces Info and LotusInfo, then
''' builds nested arrays in a fixed order: heights, a length list under each height, and finally one
''' connection entry per height whose iHeight is copied from the height table. The two classes fill
''' identical tables and differ only in name and prefix.
''' </summary>
Public Class csSaniPanelFS
    Inherits csRendario

    Public Overrides Sub Initialize()
        ' New instances discard anything an earlier Initialize call left behind, so calling it
        ' again rebuilds every table from scratch.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Panel Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SPAF"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' There is one dimension type, at index 0, with no sType set. Both of its heights get the
        ' same six lengths, 40 through 100.
        ReDim Info.uDimensionType(0)
        'Single
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 178
        Info.uDimensionType(0).uHeight(1).iHeight = 205
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(5)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 50
            Info.uDimensionType(0).uHeight(i).iLength(2) = 60
            Info.uDimensionType(0).uHeight(i).iLength(3) = 70
            Info.uDimensionType(0).uHeight(i).iLength(4) = 80
            Info.uDimensionType(0).uHeight(i).iLength(5) = 100
        Next
        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        ' The connection array was sized from the upper bound of the height array, so entry i
        ' pairs with height i. With two heights this gives entries for 178 and 205.
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        ' Each height gets the same eight connection codes. ReDim(7) creates indices 0 to 7, so
        ' adding a code also means raising that bound.
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(7)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "45"
            Info.sConnection(i).sConnection(3) = "54"
            Info.sConnection(i).sConnection(4) = "32"
            Info.sConnection(i).sConnection(5) = "67"
            Info.sConnection(i).sConnection(6) = "41"
            Info.sConnection(i).sConnection(7) = "58"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


    

End Class

''' <summary>
''' This class builds the same tables as the class above, so any change to heights, lengths or
''' connections has to be made in both.
''' </summary>
Public Class csSaniPanelFSP
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Panel Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SPAS"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(0)
        'Single
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 178
        Info.uDimensionType(0).uHeight(1).iHeight = 205
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(5)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 50
            Info.uDimensionType(0).uHeight(i).iLength(2) = 60
            Info.uDimensionType(0).uHeight(i).iLength(3) = 70
            Info.uDimensionType(0).uHeight(i).iLength(4) = 80
            Info.uDimensionType(0).uHeight(i).iLength(5) = 100
        Next
        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(7)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "45"
            Info.sConnection(i).sConnection(3) = "54"
            Info.sConnection(i).sConnection(4) = "32"
            Info.sConnection(i).sConnection(5) = "67"
            Info.sConnection(i).sConnection(6) = "41"
            Info.sConnection(i).sConnection(7) = "58"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub



End Class
