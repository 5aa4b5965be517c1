''' <summary>
''' Fills the catalogue description for the Build-in-Duct radiator when Initialize runs, replacing
''' Info and LotusInfo with new records. Six dimension types are split into two groups: "10", "15"
''' and "20" get heights 20 to 50, while "11", "16" and "21" get heights 30 to 50. Every height gets
''' the same two versions and the same 18 lengths from 40 to 300.
''' </summary>
Public Class csBIFx
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Dim i As Integer
        Dim u As Integer
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Build-in-Duct"
        Info.sFullName = "Радиатор Rendario Build-in-Duct"
        Info.sPrefix = "BIF*"
        ' Together with the sVersion arrays filled below, this flag marks the product as offered
        ' in versions.
        Info.bVersion = True
        Info.sStandartColors = New String() {"001", "133"}
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' Indices 0 to 2 get four heights, so ReDim uHeight(3) sizes the array to exactly four
        ' slots.
        For i = 0 To 2
            ReDim Info.uDimensionType(i).uHeight(3)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 30
            Info.uDimensionType(i).uHeight(2).iHeight = 40
            Info.uDimensionType(i).uHeight(3).iHeight = 50
            For u = 0 To 3
                Info.uDimensionType(i).uHeight(u).sVersion = New String() {"Wall", "Free-standing"}
                ' Lengths rise by 10 up to 120 and then by 20 up to 300, for 18 entries.
                Info.uDimensionType(i).uHeight(u).iLength = New Integer() {40, 50, 60, 70, 80, 90, 100, 110, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300}
            Next
        Next
        ' Indices 3 to 5 have no height of 20, so only three slots are created and filled.
        For i = 3 To 5
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 30
            Info.uDimensionType(i).uHeight(1).iHeight = 40
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            For u = 0 To 2
                Info.uDimensionType(i).uHeight(u).sVersion = New String() {"Wall", "Free-standing"}
                Info.uDimensionType(i).uHeight(u).iLength = New Integer() {40, 50, 60, 70, 80, 90, 100, 110, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300}
            Next
        Next
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

End Class
