''' <summary>
''' Describes the Geo Horizontal radiator for the csRendario base. Initialize sets seven colours, a
''' single height of 60 with five lengths, and one connection code. All code-building is inherited.
''' </summary>
Public Class csGeoHorizontal
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        ' Initializing Product Info
        Info.sName = "Geo Horizontal"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "GEHW"
        Info.sColor = New String() {"601", "602", "603", "604", "605", "608", "613"}
        ' Only three of the seven colours are marked standard.
        Info.sStandartColors = New String() {"603", "604", "613"}

        ReDim Info.sConnection(0)
        Info.sConnection(0).iHeight = 60
        ReDim Info.sConnection(0).sConnection(0)
        Info.sConnection(0).sConnection(0) = "18"

        ReDim Info.uDimensionType(0)

        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 60
        With Info.uDimensionType(0).uHeight(0)
            ' Five lengths, 100 to 180 in steps of 20, for the only height.
            .iLength = New Integer() {100, 120, 140, 160, 180}
        End With
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
