''' <summary>
''' Describes the perpendicular Deco Space range for the csRendario base. Initialize builds a
''' smaller size grid than the other Deco Space variants, then derives the double-panel entry and
''' the per-height connection rows from it in the same order. That grid has seven heights up to 220
''' and ten lengths up to 104.
''' </summary>
Public Class csDecoSpaceFSP
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Dim i As Integer

        Info.sName = "Deco Space Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SV*S"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Заполняем уникальными значениями
        ReDim Info.uDimensionType(1)

        With Info.uDimensionType(0)
            .sType = RENDARIO_SINGLE
            ' Upper bound 6 gives seven heights, from 120 to 220, including 192.
            ReDim .uHeight(6)
            .uHeight(0).iHeight = 120
            .uHeight(1).iHeight = 140
            .uHeight(2).iHeight = 160
            .uHeight(3).iHeight = 180
            .uHeight(4).iHeight = 192
            .uHeight(5).iHeight = 200
            .uHeight(6).iHeight = 220

            For i = 0 To UBound(.uHeight)
                With .uHeight(i)
                    ' A new array is created on each pass, so each height owns its own list of ten
                    ' lengths: 56 to 80 in steps of 4, then 88 to 104 in steps of 8.
                    .iLength = New Integer() {56, 60, 64, 68, 72, 76, 80, 88, 96, 104}
                End With
            Next
        End With

        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next

        For i = 0 To UBound(Info.sConnection)
            With Info.sConnection(i)
                ' Thirteen codes: the wall-mounted Deco Space list without 32 and 67.
                ReDim .sConnection(12)
                .sConnection(0) = "MM"
                .sConnection(1) = "18"
                .sConnection(2) = "81"
                .sConnection(3) = "45"
                .sConnection(4) = "54"
                .sConnection(5) = "41"
                .sConnection(6) = "58"
                .sConnection(7) = "51"
                .sConnection(8) = "48"
                .sConnection(9) = "22"
                .sConnection(10) = "77"
                .sConnection(11) = "LL"
                .sConnection(12) = "RR"
            End With
        Next
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
