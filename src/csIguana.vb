''' <summary>
''' Each class below overrides csRendario.Initialize to fill in the fixed catalogue description of
''' one model, writing into the inherited Info and LotusInfo records rather than returning a value.
''' Every Initialize runs in the same order: it resets both records, sets the name and builds the
''' full name from it, sets the prefix and colour lists, then builds two per-height tables. One
''' table lists the connection codes offered at each height. The other, under uDimensionType(0),
''' lists the lengths offered at each height. Where both tables are built, their heights are equal
''' and in the same order. The classes differ only in their literal values, and csMoon alone sets
''' its own colour list and builds no connection table.
''' </summary>
Public Class csIguanaAplano
    Inherits csRendario

    Public Overrides Sub Initialize()
        ' Both records are reset to Nothing before any field is written, so no array or string
        ' left by an earlier call to Initialize is carried over into the new description.
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Aplano"
        ' The full name is RENDARIO_DES_NAME with sName appended directly, with no separator added
        ' here. It reads Info.sName, so the name must be assigned first; for this class it ends in
        ' "Iguana Aplano".
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        ' Every class in this file uses a different four-character prefix, so a new model needs
        ' its own value here.
        Info.sPrefix = "APLW"
        ' Every Iguana class takes the shared RENDARIO_ALL_COLORS value; only csMoon replaces it
        ' with a list of its own.
        Info.sColor = RENDARIO_ALL_COLORS
        ' This two-entry array is a separate list from sColor and is assigned its own new array in
        ' each class.
        Info.sStandartColors = New String() {"001", "333"}
        ' ReDim with upper bound 4 gives five entries, indices 0 to 4, one per height. These
        ' heights must match the ones in uDimensionType(0).uHeight in both value and order,
        ' because the two tables are built separately.
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        ' Because the loop is bounded by UBound, it stays in step with the ReDim above. Each
        ' height gets its own new three-element code array, so the same three codes are stored
        ' once per height: 5 heights hold 15 strings in all.
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ' There is one dimension type, index 0, holding the size grid. It has five heights, each
        ' with the same six lengths, which gives 5 × 6 = 30 height and length combinations.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' iLength(5) sizes six slots, 0 to 5. The lengths rise in equal steps of 11, from 30
            ' to 85, and every height receives an identical copy.
            ReDim Info.uDimensionType(0).uHeight(n).iLength(5)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 30
            Info.uDimensionType(0).uHeight(n).iLength(1) = 41
            Info.uDimensionType(0).uHeight(n).iLength(2) = 52
            Info.uDimensionType(0).uHeight(n).iLength(3) = 63
            Info.uDimensionType(0).uHeight(n).iLength(4) = 74
            Info.uDimensionType(0).uHeight(n).iLength(5) = 85
        Next n
        ' LotusInfo gets the same string for both group and discount, and every class in this file
        ' uses this exact value.
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' Its sizes, heights and connection codes are the same as csIguanaAplano's; only the name and
''' prefix differ. A change to the sizes of one must be copied by hand if the two should stay equal.
''' </summary>
Public Class csIguanaAplanoPlus
    Inherits csRendario

    Public Overrides Sub Initialize()
        ' As in every class here, the reset comes before the name, because the full name below is
        ' built from it.
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Aplano Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "APPW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        ' Each of the five heights gets its own array holding the codes MM, 45 and 54.
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' Here, too, all five heights share one length list of six values, from 30 to 85.
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(n).iLength(5)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 30
            Info.uDimensionType(0).uHeight(n).iLength(1) = 41
            Info.uDimensionType(0).uHeight(n).iLength(2) = 52
            Info.uDimensionType(0).uHeight(n).iLength(3) = 63
            Info.uDimensionType(0).uHeight(n).iLength(4) = 74
            Info.uDimensionType(0).uHeight(n).iLength(5) = 85
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It has the same heights and connection codes as the Aplano classes but a different length list:
''' 29, 41, 51, 62, 73, 83. The gaps between these are 12, 10, 11, 11 and 10, so they do not rise in
''' even steps.
''' </summary>
Public Class csIguanaArco
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Arco"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "ARCW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ' The grid again has five heights with six lengths each, 30 entries in all, differing from
        ' Aplano only in the length values.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' Every height receives the same six lengths, so an Arco of height 180 and one of height
        ' 240 offer identical lengths.
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(n).iLength(5)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 29
            Info.uDimensionType(0).uHeight(n).iLength(1) = 41
            Info.uDimensionType(0).uHeight(n).iLength(2) = 51
            Info.uDimensionType(0).uHeight(n).iLength(3) = 62
            Info.uDimensionType(0).uHeight(n).iLength(4) = 73
            Info.uDimensionType(0).uHeight(n).iLength(5) = 83
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It matches csIguanaArco in every table value; only the name and prefix differ.
''' </summary>
Public Class csIguanaArcoPlus
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Arco Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "ARPW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' The loop bound comes from UBound, so adding a height to the ReDim above fills its
        ' lengths without further changes here.
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(n).iLength(5)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 29
            Info.uDimensionType(0).uHeight(n).iLength(1) = 41
            Info.uDimensionType(0).uHeight(n).iLength(2) = 51
            Info.uDimensionType(0).uHeight(n).iLength(3) = 62
            Info.uDimensionType(0).uHeight(n).iLength(4) = 73
            Info.uDimensionType(0).uHeight(n).iLength(5) = 83
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' There are seven heights instead of five, with 125 and 150 added below 180, and only one length
''' per height, so the grid has 7 entries.
''' </summary>
Public Class csIguanaCircoCorner
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Corner"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "CORW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ' Upper bound 6 gives seven connection entries, indices 0 to 6, in the same height order
        ' as the uHeight table built below.
        ReDim Info.sConnection(6)
        Info.sConnection(0).iHeight = 125
        Info.sConnection(1).iHeight = 150
        Info.sConnection(2).iHeight = 180
        Info.sConnection(3).iHeight = 192
        Info.sConnection(4).iHeight = 200
        Info.sConnection(5).iHeight = 220
        Info.sConnection(6).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ' Seven heights are listed, from 125 to 240, matching the connection table entry for
        ' entry.
        ReDim Info.uDimensionType(0).uHeight(6)
        Info.uDimensionType(0).uHeight(0).iHeight = 125
        Info.uDimensionType(0).uHeight(1).iHeight = 150
        Info.uDimensionType(0).uHeight(2).iHeight = 180
        Info.uDimensionType(0).uHeight(3).iHeight = 192
        Info.uDimensionType(0).uHeight(4).iHeight = 200
        Info.uDimensionType(0).uHeight(5).iHeight = 220
        Info.uDimensionType(0).uHeight(6).iHeight = 240
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' iLength(0) creates a one-element array, so every height offers just length 27, and
            ' code that walks iLength sees a single choice.
            ReDim Info.uDimensionType(0).uHeight(n).iLength(0)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 27
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It has the seven heights and three connection codes of csIguanaCircoCorner, with its single
''' length set to 31 instead of 27.
''' </summary>
Public Class csIguanaCircoCornerPlus
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Corner Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "COPW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(6)
        Info.sConnection(0).iHeight = 125
        Info.sConnection(1).iHeight = 150
        Info.sConnection(2).iHeight = 180
        Info.sConnection(3).iHeight = 192
        Info.sConnection(4).iHeight = 200
        Info.sConnection(5).iHeight = 220
        Info.sConnection(6).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(6)
        Info.uDimensionType(0).uHeight(0).iHeight = 125
        Info.uDimensionType(0).uHeight(1).iHeight = 150
        Info.uDimensionType(0).uHeight(2).iHeight = 180
        Info.uDimensionType(0).uHeight(3).iHeight = 192
        Info.uDimensionType(0).uHeight(4).iHeight = 200
        Info.uDimensionType(0).uHeight(5).iHeight = 220
        Info.uDimensionType(0).uHeight(6).iHeight = 240
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(n).iLength(0)
            ' Each of the seven heights gets the one length 31.
            Info.uDimensionType(0).uHeight(n).iLength(0) = 31
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' The connection table differs from the Iguana wall classes, with two codes per height instead of
''' three. Three lengths, 27, 31 and 34, are shared by all five heights, giving 15 combinations.
''' </summary>
Public Class csIguanaCircoFS
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "CIRF"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ' Upper bound 1 gives two slots, 0 and 1, holding the codes MM/CL and MM/CR.
            ReDim Info.sConnection(n).sConnection(1)
            Info.sConnection(n).sConnection(0) = "MM/CL"
            Info.sConnection(n).sConnection(1) = "MM/CR"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' The bound 4 is written out rather than taken from UBound, so it must change together
        ' with the ReDim of uHeight above. With fewer heights the loop would index past the array,
        ' and with more the extra heights would get no length array.
        For n = 0 To 4
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 27
            Info.uDimensionType(0).uHeight(n).iLength(1) = 31
            Info.uDimensionType(0).uHeight(n).iLength(2) = 34
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It matches csIguanaCircoFS in every table value, including the two-code connection list; only
''' the name and prefix differ.
''' </summary>
Public Class csIguanaCircoPC
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Pillar"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "CIRP"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(1)
            Info.sConnection(n).sConnection(0) = "MM/CL"
            Info.sConnection(n).sConnection(1) = "MM/CR"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' This is the same fixed bound 4 as in csIguanaCircoFS, tied to the five heights sized
        ' above.
        For n = 0 To 4
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 27
            Info.uDimensionType(0).uHeight(n).iLength(1) = 31
            Info.uDimensionType(0).uHeight(n).iLength(2) = 34
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It pairs the three-code connection list of the Aplano and Arco classes with the Circo lengths
''' 27, 31 and 34 at five heights.
''' </summary>
Public Class csIguanaCircoWall
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Wall"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "CIRW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' The fixed bound 4 must stay equal to the upper bound of uHeight; it does not follow that
        ' ReDim on its own.
        For n = 0 To 4
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 27
            Info.uDimensionType(0).uHeight(n).iLength(1) = 31
            Info.uDimensionType(0).uHeight(n).iLength(2) = 34
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It matches csIguanaCircoWall in every table value; only the name and prefix differ.
''' </summary>
Public Class csIguanaCircoWallPlus
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Circo Wall Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "CIPW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240
        ' As in csIguanaCircoWall, each of the five heights gets the lengths 27, 31 and 34 through
        ' a loop with a written-out bound.
        For n = 0 To 4
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 27
            Info.uDimensionType(0).uHeight(n).iLength(1) = 31
            Info.uDimensionType(0).uHeight(n).iLength(2) = 34
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It has three heights, 180, 200 and 220, leaving out 192 and 240, and three lengths, 51, 62 and
''' 73, which gives 3 × 3 = 9 combinations.
''' </summary>
Public Class csIguanaVisio
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Visio"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "VISW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ' Upper bound 2 gives three connection entries, which must line up with the three uHeight
        ' entries below.
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 200
        Info.sConnection(2).iHeight = 220
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(2)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 200
        Info.uDimensionType(0).uHeight(2).iHeight = 220
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Each height gets three lengths that rise in steps of 11, from 51 to 73.
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 51
            Info.uDimensionType(0).uHeight(n).iLength(1) = 62
            Info.uDimensionType(0).uHeight(n).iLength(2) = 73
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class


''' <summary>
''' It matches csIguanaVisio in every table value; only the name and prefix differ.
''' </summary>
Public Class csIguanaVisioPlus
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Iguana Visio Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "VIPW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 200
        Info.sConnection(2).iHeight = 220
        Dim n As Integer
        For n = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(n).sConnection(2)
            Info.sConnection(n).sConnection(0) = "MM"
            Info.sConnection(n).sConnection(1) = "45"
            Info.sConnection(n).sConnection(2) = "54"
        Next n
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(2)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 200
        Info.uDimensionType(0).uHeight(2).iHeight = 220
        ' The bound comes from UBound, so the loop covers all three heights sized above.
        For n = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(n).iLength(2)
            Info.uDimensionType(0).uHeight(n).iLength(0) = 51
            Info.uDimensionType(0).uHeight(n).iLength(1) = 62
            Info.uDimensionType(0).uHeight(n).iLength(2) = 73
        Next n
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class

''' <summary>
''' Moon model: one size, height 196 and length 50. It has its own five-colour list instead of
''' RENDARIO_ALL_COLORS.
''' </summary>
Public Class csMoon
    Inherits csRendario

    ''' <summary>
    ''' No connection table is built for this model, so Info.sConnection keeps whatever the reset
    ''' left, and code that reads connections for it cannot rely on an array being present.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing
        Info.sName = "Moon"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "MOOW"
        ' These colours replace the shared RENDARIO_ALL_COLORS list that the Iguana models use.
        Info.sColor = New String() {"RAL9016", "RAL9005", "RAL330-4", "RAL140-M", "RAL260-M"}
        ' Arrays are reference types, so sStandartColors and sColor now refer to one and the same
        ' array, and a change made to an element through either field shows in both.
        Info.sStandartColors = Info.sColor
        ' Each level is sized with upper bound 0, one element, so the grid holds exactly one
        ' entry. Adding a size means enlarging both the uHeight and iLength ReDims.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 196
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

End Class
