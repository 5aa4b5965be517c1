''' <summary>
''' Describes the Geo Vertical radiator for the csRendario base. Initialize sets seven colours, two
''' heights each with one length, and four connection codes per height. The code-building methods
''' are not overridden, so the base class formats codes from this Info.
''' </summary>
Public Class csGeoVertical
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Dim i As Integer

        ' Initializing Product Info
        Info.sName = "Geo Vertical"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "GEVW"
        Info.sColor = New String() {"601", "602", "603", "604", "605", "608", "613"}
        ' A separate array with the same seven values as sColor, so every offered colour counts as
        ' standard.
        Info.sStandartColors = New String() {"601", "602", "603", "604", "605", "608", "613"}

        ReDim Info.sConnection(1)
        Info.sConnection(0).iHeight = 150
        Info.sConnection(1).iHeight = 180

        For i = 0 To UBound(Info.sConnection)
            ' Each of the two connection heights gets the same four codes.
            ReDim Info.sConnection(i).sConnection(3)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "11"
            Info.sConnection(i).sConnection(3) = "88"
        Next

        ReDim Info.uDimensionType(0)

        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 150
        Info.uDimensionType(0).uHeight(1).iHeight = 180

        ' Each height has one length: 50 for 150 and 60 for 180.
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        ReDim Info.uDimensionType(0).uHeight(1).iLength(0)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 60
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
