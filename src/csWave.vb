''' <summary>
''' Configures a radiator model with one dimension type of five heights, each with its own length
''' list, and a connection table derived from those heights. Initialize rebuilds Info and LotusInfo
''' on every call. The size table must be filled first, because the connection table takes its count
''' and its heights from it.
''' </summary>
Public Class csWave
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Wave"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "WAVW"

        'возможные цвета
        Info.sColor = RENDARIO_ALL_COLORS

        'cтандартные цвета изделия
        Info.sStandartColors = New String() {"001", "233"}

        'см авиалинии
        ReDim Info.uDimensionType(0)

        ' An upper bound of 4 gives heights 68, 116, 141, 188 and 211. Each iLength array is sized
        ' to its own count of one or two lengths.
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 68 : ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 116 : ReDim Info.uDimensionType(0).uHeight(1).iLength(1)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50 : Info.uDimensionType(0).uHeight(1).iLength(1) = 60
        Info.uDimensionType(0).uHeight(2).iHeight = 141 : ReDim Info.uDimensionType(0).uHeight(2).iLength(0)
        Info.uDimensionType(0).uHeight(2).iLength(0) = 60
        Info.uDimensionType(0).uHeight(3).iHeight = 188 : ReDim Info.uDimensionType(0).uHeight(3).iLength(1)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 50 : Info.uDimensionType(0).uHeight(3).iLength(1) = 60
        Info.uDimensionType(0).uHeight(4).iHeight = 211 : ReDim Info.uDimensionType(0).uHeight(4).iLength(1)
        Info.uDimensionType(0).uHeight(4).iLength(0) = 60 : Info.uDimensionType(0).uHeight(4).iLength(1) = 80

        ' Sizing by UBound keeps one connection entry per height, five here. The loop copies the
        ' heights in the same order, so index i1 refers to the same height in both tables.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i1 As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i1).iHeight = Info.uDimensionType(0).uHeight(i1).iHeight
        Next

        ' Every height receives the same four codes.
        For i1 As Integer = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i1).sConnection(3)
            Info.sConnection(i1).sConnection(0) = "18"
            Info.sConnection(i1).sConnection(1) = "81"
            Info.sConnection(i1).sConnection(2) = "11"
            Info.sConnection(i1).sConnection(3) = "88"
        Next

        'Lotus inf о этом изделии
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
