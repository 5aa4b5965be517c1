''' <summary>
''' Fills the catalogue description for the Build-In-Wall radiator when Initialize runs, replacing
''' Info and LotusInfo with new records. Six dimension types are set up in two groups that differ
''' only in their heights: "10", "15" and "20" get seven heights, while "11", "16" and "21" get six.
''' Every height gets the same 18 lengths. No version list is set, unlike the duct model.
''' </summary>
Public Class csBIW
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Dim i As Integer
        Dim u As Integer
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Build-In-Wall"
        Info.sFullName = "Радиатор Rendario Build-In-Wall"
        Info.sPrefix = "BIWW"
        Info.sStandartColors = New String() {"001", "133"}
        ' ReDim without Preserve creates six empty entries, so every field below must be set here;
        ' the sType values are also what separates the two groups handled by the loops.
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        For i = 0 To 2
            ' Seven heights, 20 to 70 in steps of 10 and then 90; there is no 80 entry.
            ReDim Info.uDimensionType(i).uHeight(6)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 30
            Info.uDimensionType(i).uHeight(2).iHeight = 40
            Info.uDimensionType(i).uHeight(3).iHeight = 50
            Info.uDimensionType(i).uHeight(4).iHeight = 60
            Info.uDimensionType(i).uHeight(5).iHeight = 70
            Info.uDimensionType(i).uHeight(6).iHeight = 90
            ' The bound must match the ReDim above; a higher bound would go past the array and
            ' throw, a lower one would leave heights without lengths.
            For u = 0 To 6
                ' Upper bound 17 gives 18 slots, and all of them are assigned below.
                ReDim Info.uDimensionType(i).uHeight(u).iLength(17)
                Info.uDimensionType(i).uHeight(u).iLength(0) = 40
                Info.uDimensionType(i).uHeight(u).iLength(1) = 50
                Info.uDimensionType(i).uHeight(u).iLength(2) = 60
                Info.uDimensionType(i).uHeight(u).iLength(3) = 70
                Info.uDimensionType(i).uHeight(u).iLength(4) = 80
                Info.uDimensionType(i).uHeight(u).iLength(5) = 90
                Info.uDimensionType(i).uHeight(u).iLength(6) = 100
                Info.uDimensionType(i).uHeight(u).iLength(7) = 110
                Info.uDimensionType(i).uHeight(u).iLength(8) = 120
                ' From here the step grows from 10 to 20, so for example uHeight(0).iLength(9) is
                ' 140 and iLength(17) is 300.
                Info.uDimensionType(i).uHeight(u).iLength(9) = 140
                Info.uDimensionType(i).uHeight(u).iLength(10) = 160
                Info.uDimensionType(i).uHeight(u).iLength(11) = 180
                Info.uDimensionType(i).uHeight(u).iLength(12) = 200
                Info.uDimensionType(i).uHeight(u).iLength(13) = 220
                Info.uDimensionType(i).uHeight(u).iLength(14) = 240
                Info.uDimensionType(i).uHeight(u).iLength(15) = 260
                Info.uDimensionType(i).uHeight(u).iLength(16) = 280
                Info.uDimensionType(i).uHeight(u).iLength(17) = 300
            Next
        Next
        For i = 3 To 5
            ' Six heights, 30 to 90, with the same gap at 80 as the first group but without 20.
            ReDim Info.uDimensionType(i).uHeight(5)
            Info.uDimensionType(i).uHeight(0).iHeight = 30
            Info.uDimensionType(i).uHeight(1).iHeight = 40
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            Info.uDimensionType(i).uHeight(3).iHeight = 60
            Info.uDimensionType(i).uHeight(4).iHeight = 70
            Info.uDimensionType(i).uHeight(5).iHeight = 90
            ' Loop bound 5 matches the six heights created above.
            For u = 0 To 5
                ReDim Info.uDimensionType(i).uHeight(u).iLength(17)
                Info.uDimensionType(i).uHeight(u).iLength(0) = 40
                Info.uDimensionType(i).uHeight(u).iLength(1) = 50
                Info.uDimensionType(i).uHeight(u).iLength(2) = 60
                Info.uDimensionType(i).uHeight(u).iLength(3) = 70
                Info.uDimensionType(i).uHeight(u).iLength(4) = 80
                Info.uDimensionType(i).uHeight(u).iLength(5) = 90
                Info.uDimensionType(i).uHeight(u).iLength(6) = 100
                Info.uDimensionType(i).uHeight(u).iLength(7) = 110
                Info.uDimensionType(i).uHeight(u).iLength(8) = 120
                Info.uDimensionType(i).uHeight(u).iLength(9) = 140
                Info.uDimensionType(i).uHeight(u).iLength(10) = 160
                Info.uDimensionType(i).uHeight(u).iLength(11) = 180
                Info.uDimensionType(i).uHeight(u).iLength(12) = 200
                Info.uDimensionType(i).uHeight(u).iLength(13) = 220
                Info.uDimensionType(i).uHeight(u).iLength(14) = 240
                Info.uDimensionType(i).uHeight(u).iLength(15) = 260
                Info.uDimensionType(i).uHeight(u).iLength(16) = 280
                Info.uDimensionType(i).uHeight(u).iLength(17) = 300
            Next
        Next
        ' LotusInfo uses the same group and discount text as the other Rendario models.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

End Class
