''' <summary>
''' Describes the wall-mounted vertical Deco Space range: Initialize fills Info and LotusInfo for
''' the csRendario base, which builds the codes because this class overrides nothing else. The
''' single-panel sizes are built first, then reused for the double-panel entry. Next, one connection
''' row is created per single-panel height, and every row gets the same fifteen connection codes.
''' Running the steps in that order keeps the height lists and the connection rows index-aligned.
''' </summary>
Public Class csDecoSpace
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Dim i As Integer

        Info.sName = "Deco Space Vertical"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SV*W"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Заполняем уникальными значениями
        ReDim Info.uDimensionType(1)

        With Info.uDimensionType(0)
            .sType = RENDARIO_SINGLE
            ' Eleven heights, from 120 to 300 in steps of 20 plus 192, are the same set the other
            ' Deco ranges use.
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
                ' Eighteen lengths per height: 32 to 80 in steps of 4, then 88 to 120 in steps of
                ' 8. Each height has its own array.
                ReDim .uHeight(i).iLength(17)
                .uHeight(i).iLength(0) = 32
                .uHeight(i).iLength(1) = 36
                .uHeight(i).iLength(2) = 40
                .uHeight(i).iLength(3) = 44
                .uHeight(i).iLength(4) = 48
                .uHeight(i).iLength(5) = 52
                .uHeight(i).iLength(6) = 56
                .uHeight(i).iLength(7) = 60
                .uHeight(i).iLength(8) = 64
                .uHeight(i).iLength(9) = 68
                .uHeight(i).iLength(10) = 72
                .uHeight(i).iLength(11) = 76
                .uHeight(i).iLength(12) = 80
                .uHeight(i).iLength(13) = 88
                .uHeight(i).iLength(14) = 96
                .uHeight(i).iLength(15) = 104
                .uHeight(i).iLength(16) = 112
                .uHeight(i).iLength(17) = 120
            Next
        End With

        ' The double entry reuses the single entry's heights and lengths, and only its type label
        ' is set separately.
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ' Rows are sized and filled from the single entry's heights, so connection row i matches
        ' height i.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next

        For i = 0 To UBound(Info.sConnection)
            With Info.sConnection(i)
                ' Fifteen codes per height, identical at every height. Upper bound 14 must stay
                ' equal to the last index written below, or an entry is left empty or the
                ' assignment goes out of range.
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
