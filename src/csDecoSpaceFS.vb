''' <summary>
''' Describes the free-standing Deco Space range for the csRendario base by filling Info and
''' LotusInfo in Initialize. The only code-building is inherited from the base. The layout follows
''' the vertical Deco Space: eleven heights, a double-panel entry that copies the single-panel
''' sizes, and connection rows built per height. The length list is shorter, starting at 56 instead
''' of 32. The connection rows are built after the heights because they copy each height value into
''' the matching row.
''' </summary>
Public Class csDecoSpaceFS
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Dim i As Integer

        Info.sName = "Deco Space Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SV*F"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Заполняем уникальными значениями
        ReDim Info.uDimensionType(1)

        With Info.uDimensionType(0)
            .sType = RENDARIO_SINGLE
            ' Upper bound 10 gives eleven heights, from 120 to 300.
            ReDim .uHeight(10)
            .uHeight(0).iHeight = 120
            .uHeight(1).iHeight = 140
            .uHeight(2).iHeight = 160
            .uHeight(3).iHeight = 180
            .uHeight(4).iHeight = 192
            .uHeight(5).iHeight = 200
            .uHeight(6).iHeight = 220
            .uHeight(7).iHeight = 240
            .uHeight(8).iHeight = 260
            .uHeight(9).iHeight = 280
            .uHeight(10).iHeight = 300

            For i = 0 To UBound(.uHeight)
                ' Twelve lengths per height: 56 to 80 in steps of 4, then 88 to 120 in steps of 8.
                ' This matches the wall-mounted Deco Space list minus its first six entries.
                ReDim .uHeight(i).iLength(11)
                .uHeight(i).iLength(0) = 56
                .uHeight(i).iLength(1) = 60
                .uHeight(i).iLength(2) = 64
                .uHeight(i).iLength(3) = 68
                .uHeight(i).iLength(4) = 72
                .uHeight(i).iLength(5) = 76
                .uHeight(i).iLength(6) = 80
                .uHeight(i).iLength(7) = 88
                .uHeight(i).iLength(8) = 96
                .uHeight(i).iLength(9) = 104
                .uHeight(i).iLength(10) = 112
                .uHeight(i).iLength(11) = 120
            Next
        End With

        ' After the copy, the double entry holds the same heights and lengths, and only its type
        ' is relabelled.
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ' One row per single-panel height keeps row i lined up with height i.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next

        For i = 0 To UBound(Info.sConnection)
            With Info.sConnection(i)
                ' These are the same fifteen codes, in the same order, as the wall-mounted Deco
                ' Space.
                ReDim .sConnection(14)
                .sConnection(0) = "MM"
                .sConnection(1) = "18"
                .sConnection(2) = "81"
                .sConnection(3) = "45"
                .sConnection(4) = "54"
                .sConnection(5) = "32"
                .sConnection(6) = "67"
                .sConnection(7) = "41"
                .sConnection(8) = "58"
                .sConnection(9) = "51"
                .sConnection(10) = "48"
                .sConnection(11) = "22"
                .sConnection(12) = "77"
                .sConnection(13) = "LL"
                .sConnection(14) = "RR"
            End With
        Next
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
