''' <summary>
''' Describes the vertical perpendicular Deco Panel range for the csRendario base: Initialize fills
''' Info with name, prefix, colours, sizes and connections, and fills LotusInfo with group and
''' discount text. Sizes are built once for the single-panel entry and then reused for the
''' double-panel entry. The connection table is derived from those same heights, so the heights must
''' be set before either copy runs. No code-building method is overridden, so codes come from the
''' base class.
''' </summary>
Public Class csDecoPanelVFSP
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Dim i As Integer

        Info.sName = "Deco Panel Vertical Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PV*S"

        ' Заполнение шаблона для поиска
        Info.sSearchPrefix = Info.sPrefix

        Info.sColor = RENDARIO_ALL_COLORS
        ' Only these two colours from the full colour list are marked standard.
        Info.sStandartColors = New String() {"001", "233"}

        ' Заполняем уникальными значениями
        ReDim Info.uDimensionType(1)

        With Info.uDimensionType(0)
            .sType = RENDARIO_SINGLE
            ' ReDim to upper bound 10 gives eleven heights: 120 to 300 in steps of 20, with 192
            ' placed between 180 and 200.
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
                ' Each height gets its own fresh array of fourteen lengths, 53 to 135, in
                ' ascending order.
                ReDim .uHeight(i).iLength(13)
                .uHeight(i).iLength(0) = 53
                .uHeight(i).iLength(1) = 59
                .uHeight(i).iLength(2) = 66
                .uHeight(i).iLength(3) = 72
                .uHeight(i).iLength(4) = 78
                .uHeight(i).iLength(5) = 84
                .uHeight(i).iLength(6) = 91
                .uHeight(i).iLength(7) = 97
                .uHeight(i).iLength(8) = 103
                .uHeight(i).iLength(9) = 110
                .uHeight(i).iLength(10) = 116
                .uHeight(i).iLength(11) = 122
                .uHeight(i).iLength(12) = 129
                .uHeight(i).iLength(13) = 135
            Next
        End With

        ' The double entry takes the single entry's heights and lengths, and the next line gives
        ' it its own type label.
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ' The table gets one connection row per height, sized from the single entry's heights. Row
        ' i and height i therefore describe the same height, giving rows 0 to 10 for eleven
        ' heights.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next

        For i = 0 To UBound(Info.sConnection)
            With Info.sConnection(i)
                ' At every height, only LL and RR are offered.
                .sConnection = New String() {"LL", "RR"}
            End With
        Next
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
