''' <summary>
''' Describes one radiator model by overriding Initialize, which rebuilds Info and LotusInfo from
''' new objects on every call. It sets a fixed palette of one colour and a connection table keyed by
''' the heights 121 and 182. It also sets two dimension types that differ only in their type
''' constant and share the same heights and the single length 50.
''' </summary>
Public Class csTaboeSaniBSS
    Inherits csRendario

#Region "Метод инициализации входных данных по продукции"

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Taboe Sani BSS"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "TS*W"
        Info.sSuffix = "/SP"

        'возможные цвета
        ReDim Info.sColor(0)
        Info.sColor(0) = "011"

        'cтандартные цвета изделия
        Info.sStandartColors = Info.sColor
        'см авиалинии
        ReDim Info.sConnection(1)
        Info.sConnection(0).iHeight = 121
        Info.sConnection(1).iHeight = 182
        For i1 As Integer = 0 To UBound(Info.sConnection)
            ' An upper bound of 3 gives four codes per height, at indexes 0 to 3, and every height
            ' receives the same four.
            ReDim Info.sConnection(i1).sConnection(3)
            Info.sConnection(i1).sConnection(0) = "18"
            Info.sConnection(i1).sConnection(1) = "81"
            Info.sConnection(i1).sConnection(2) = "45"
            Info.sConnection(i1).sConnection(3) = "54"
        Next
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE
        ' The loop bound 1 matches the two types created by the ReDim above. Each type gets
        ' heights 121 and 182, and each height has the single length 50.
        For i1 As Integer = 0 To 1
            ReDim Info.uDimensionType(i1).uHeight(1)
            Info.uDimensionType(i1).uHeight(0).iHeight = 121
            Info.uDimensionType(i1).uHeight(1).iHeight = 182
            ReDim Info.uDimensionType(i1).uHeight(0).iLength(0)
            Info.uDimensionType(i1).uHeight(0).iLength(0) = 50
            ReDim Info.uDimensionType(i1).uHeight(1).iLength(0)
            Info.uDimensionType(i1).uHeight(1).iLength(0) = 50
        Next

        'Lotus inf о этом изделии
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

#End Region

End Class
