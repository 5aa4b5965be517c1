''' <summary>
''' Fills the catalogue description for the Build-In-Bath radiator when Initialize runs: fresh Info
''' and LotusInfo records replace any earlier ones, then two dimension types "06" and "10" each get
''' a single height of 55 with five lengths from 170 to 190 in steps of 5.
''' </summary>
Public Class csBIB
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Dim i As Integer
        Dim u As Integer
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Build-In-Bath"
        Info.sFullName = "Радиатор Rendario Build-In-Bath"
        Info.sPrefix = "BIBA"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "133"}
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10"
        For i = 0 To 1
            ' u is never assigned and stays 0, so ReDim gives each type a one-element height array
            ' and only index 0 is filled.
            ReDim Info.uDimensionType(i).uHeight(u)
            Info.uDimensionType(i).uHeight(u).iHeight = 55
            ReDim Info.uDimensionType(i).uHeight(u).iLength(4)
            Info.uDimensionType(i).uHeight(u).iLength(0) = 170
            Info.uDimensionType(i).uHeight(u).iLength(1) = 175
            Info.uDimensionType(i).uHeight(u).iLength(2) = 180
            Info.uDimensionType(i).uHeight(u).iLength(3) = 185
            Info.uDimensionType(i).uHeight(u).iLength(4) = 190
        Next
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

End Class
