''' <summary>
''' Defines one catalogue class per Rendario design-radiator model. Each class overrides Initialize
''' to fill the inherited Info and LotusInfo records: name, article prefix and suffix, colours, the
''' allowed heights with their lengths for each dimension type, and the connection codes offered at
''' each height. Every Initialize first resets both records and then assigns only the fields its
''' model needs. Where both are filled, the sConnection entries list the same heights in the same
''' order as uDimensionType(0).uHeight. Only csDecoLouvreV overrides the code-building methods, and
''' it uses them to fold its Left/Right version into the generated article code.
''' </summary>
Public Class csAccoladeDeco
    Inherits csRendario

    Public Overrides Sub Initialize()
        ' Both records are cleared before any field is set, so every field this model leaves
        ' unassigned stays at that cleared default. Here that includes sSuffix, sSearchPrefix and
        ' uDimensionType(0).sType.
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Accolade Deco"
        ' The full name is RENDARIO_DES_NAME joined directly to sName, so any separator between
        ' them must already be part of the constant.
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "ACDW"

        Info.sColor = RENDARIO_ALL_COLORS
        ' sColor takes the shared RENDARIO_ALL_COLORS list, while the two standard codes are kept
        ' separately in sStandartColors.
        Info.sStandartColors = New String() {"001", "333"}
        ' An upper bound of 4 gives five entries, indices 0 to 4. Their heights, 89 to 215, repeat
        ' the five uHeight values below in the same order.
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 89
        Info.sConnection(1).iHeight = 122
        Info.sConnection(2).iHeight = 153
        Info.sConnection(3).iHeight = 181
        Info.sConnection(4).iHeight = 215
        For i As Integer = 0 To UBound(Info.sConnection)
            ' Every height gets a fresh array of the same four connection codes.
            Info.sConnection(i).sConnection = New String() {"18", "81", "11", "88"}
        Next
        ' This model has one dimension type and leaves its sType unassigned.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 89
        Info.uDimensionType(0).uHeight(1).iHeight = 122
        Info.uDimensionType(0).uHeight(2).iHeight = 153
        Info.uDimensionType(0).uHeight(3).iHeight = 181
        Info.uDimensionType(0).uHeight(4).iHeight = 215
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Every height gets the four lengths 50, 65, 80 and 95, which makes 5 × 4 = 20
            ' height-length sizes.
            Info.uDimensionType(0).uHeight(i).iLength = New Integer() {50, 65, 80, 95}
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csAccoladeSani
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Accolade Sani"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        ' This model differs from csAccoladeDeco only in its name and its prefix, ACSW.
        Info.sPrefix = "ACSW"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}
        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 89
        Info.sConnection(1).iHeight = 122
        Info.sConnection(2).iHeight = 153
        Info.sConnection(3).iHeight = 181
        Info.sConnection(4).iHeight = 215
        For i As Integer = 0 To UBound(Info.sConnection)
            Info.sConnection(i).sConnection = New String() {"18", "81", "11", "88"}
        Next
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 89
        Info.uDimensionType(0).uHeight(1).iHeight = 122
        Info.uDimensionType(0).uHeight(2).iHeight = 153
        Info.uDimensionType(0).uHeight(3).iHeight = 181
        Info.uDimensionType(0).uHeight(4).iHeight = 215
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' The four-element length arrays are built with ReDim and per-index assignment instead
            ' of an array literal, and they hold the same values as csAccoladeDeco's.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(3)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 50
            Info.uDimensionType(0).uHeight(i).iLength(1) = 65
            Info.uDimensionType(0).uHeight(i).iLength(2) = 80
            Info.uDimensionType(0).uHeight(i).iLength(3) = 95
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csAristocrat
    Inherits csRendario
    Public Overrides Sub Initialize()
        Dim i As Integer
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Aristocrat"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "ARIW"
        ' This model has the suffix /SP, and its colour list is limited to the same two codes that
        ' are marked standard.
        Info.sSuffix = "/SP"

        Info.sColor = New String() {"010", "011"}
        Info.sStandartColors = New String() {"010", "011"}

        ReDim Info.uDimensionType(0)
        ' There are five heights, 68, 116, 141, 188 and 211, and each gets its own length array.
        ' The first four have a single length each.
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 68
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 116
        ReDim Info.uDimensionType(0).uHeight(1).iLength(0)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50
        Info.uDimensionType(0).uHeight(2).iHeight = 141
        ReDim Info.uDimensionType(0).uHeight(2).iLength(0)
        Info.uDimensionType(0).uHeight(2).iLength(0) = 60
        Info.uDimensionType(0).uHeight(3).iHeight = 188
        ReDim Info.uDimensionType(0).uHeight(3).iLength(0)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 60
        Info.uDimensionType(0).uHeight(4).iHeight = 211

        ' A bound of 1 gives height 211 two lengths, 60 and 80. That makes six height-length sizes
        ' in total.
        ReDim Info.uDimensionType(0).uHeight(4).iLength(1)
        Info.uDimensionType(0).uHeight(4).iLength(0) = 60
        Info.uDimensionType(0).uHeight(4).iLength(1) = 80

        ' The connection table is sized from uHeight, and its heights are copied from it. Adding a
        ' height above therefore adds a matching connection entry without a second hand-written
        ' list.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ' All five heights get the same four codes: 18, 81, 11 and 88.
            ReDim Info.sConnection(i).sConnection(3)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "11"
            Info.sConnection(i).sConnection(3) = "88"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csBench
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Bench Radiator"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "PPHF"
        Info.sSuffix = "/BE"

        Info.sColor = RENDARIO_ALL_COLORS
        ' The standard colours here are 001 and 233, not 001 and 333 as in the Accolade models.
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(0)
        ' Here sType is the literal "34" rather than RENDARIO_SINGLE or RENDARIO_DOUBLE.
        Info.uDimensionType(0).sType = "34"
        ' There is a single height, 31, with five lengths running from 120 to 280 in steps of 40.
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 31
        ReDim Info.uDimensionType(0).uHeight(0).iLength(4)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 120
        Info.uDimensionType(0).uHeight(0).iLength(1) = 160
        Info.uDimensionType(0).uHeight(0).iLength(2) = 200
        Info.uDimensionType(0).uHeight(0).iLength(3) = 240
        Info.uDimensionType(0).uHeight(0).iLength(4) = 280


        ' The only connection entry gets its height written by hand rather than copied from
        ' uHeight(0). Both must be changed together, or height 31 loses its connection list.
        ReDim Info.sConnection(0)
        Info.sConnection(0).iHeight = 31
        ' The bound of 7 gives eight codes, the same set csDecoLouvreH uses.
        ReDim Info.sConnection(0).sConnection(7)
        Info.sConnection(0).sConnection(0) = "18"
        Info.sConnection(0).sConnection(1) = "81"
        Info.sConnection(0).sConnection(2) = "32"
        Info.sConnection(0).sConnection(3) = "67"
        Info.sConnection(0).sConnection(4) = "37"
        Info.sConnection(0).sConnection(5) = "62"
        Info.sConnection(0).sConnection(6) = "11"
        Info.sConnection(0).sConnection(7) = "88"

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csCrossroads
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Crossroads"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "CROW"

        Info.sColor = RENDARIO_ALL_COLORS
        ' Three standard colour codes are listed, unlike the two in the other models.
        Info.sStandartColors = New String() {"133", "017", "018"}

        ' The model has a single size, height 200 by length 60. sConnection is never assigned, so
        ' it keeps the value left by the reset.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 200
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 60

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csCrossroadsSS
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Crossroads Stainless Steel"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        ' The prefix CROW is shared with csCrossroads, so the suffix /RVS is what sets the two
        ' apart. sColor, sStandartColors and sConnection are never assigned here.
        Info.sPrefix = "CROW"
        Info.sSuffix = "/RVS"

        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 200
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 60

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csDecoLouvreHFS
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Deco Louvre Horizontal Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "LH*F"
        ' Only this model in the file sets sSearchPrefix, and it uses the same value as sPrefix,
        ' asterisk included.
        Info.sSearchPrefix = "LH*F"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' A bound of 1 gives two dimension types, a single and a double. Entry 0 is filled
        ' completely before entry 1 is taken from it.
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ReDim Info.uDimensionType(0).uHeight(3)
        Info.uDimensionType(0).uHeight(0).iHeight = 31
        Info.uDimensionType(0).uHeight(1).iHeight = 37
        Info.uDimensionType(0).uHeight(2).iHeight = 42
        Info.uDimensionType(0).uHeight(3).iHeight = 48
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Each of the four heights, 31 to 48, gets eleven lengths from 100 to 300 in steps of
            ' 20. That gives 44 sizes per dimension type.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(10)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 100
            Info.uDimensionType(0).uHeight(i).iLength(1) = 120
            Info.uDimensionType(0).uHeight(i).iLength(2) = 140
            Info.uDimensionType(0).uHeight(i).iLength(3) = 160
            Info.uDimensionType(0).uHeight(i).iLength(4) = 180
            Info.uDimensionType(0).uHeight(i).iLength(5) = 200
            Info.uDimensionType(0).uHeight(i).iLength(6) = 220
            Info.uDimensionType(0).uHeight(i).iLength(7) = 240
            Info.uDimensionType(0).uHeight(i).iLength(8) = 260
            Info.uDimensionType(0).uHeight(i).iLength(9) = 280
            Info.uDimensionType(0).uHeight(i).iLength(10) = 300
        Next
        ' This assignment must follow the loop so that entry 1 sees entry 0's finished heights and
        ' lengths. Afterwards only sType tells the two entries apart.
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ' Connection heights come from dimension type 0, which is why the double type needs no
        ' list of its own.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i As Integer = 0 To UBound(Info.sConnection)
            ' Each height gets only four codes here, where csDecoLouvreH gives eight.
            ReDim Info.sConnection(i).sConnection(3)
            Info.sConnection(i).sConnection(0) = "32"
            Info.sConnection(i).sConnection(1) = "67"
            Info.sConnection(i).sConnection(2) = "27"
            Info.sConnection(i).sConnection(3) = "72"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class
Public Class csDecoLouvreH
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Deco Louvre Horizontal"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "LH*W"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' There are twelve heights, 31 to 94, each with the same eleven lengths from 100 to 300.
        ' That gives 132 sizes per dimension type.
        ReDim Info.uDimensionType(0).uHeight(11)
        Info.uDimensionType(0).uHeight(0).iHeight = 31
        Info.uDimensionType(0).uHeight(1).iHeight = 37
        Info.uDimensionType(0).uHeight(2).iHeight = 42
        Info.uDimensionType(0).uHeight(3).iHeight = 48
        Info.uDimensionType(0).uHeight(4).iHeight = 54
        Info.uDimensionType(0).uHeight(5).iHeight = 60
        Info.uDimensionType(0).uHeight(6).iHeight = 65
        Info.uDimensionType(0).uHeight(7).iHeight = 71
        Info.uDimensionType(0).uHeight(8).iHeight = 77
        Info.uDimensionType(0).uHeight(9).iHeight = 82
        Info.uDimensionType(0).uHeight(10).iHeight = 88
        Info.uDimensionType(0).uHeight(11).iHeight = 94
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(10)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 100
            Info.uDimensionType(0).uHeight(i).iLength(1) = 120
            Info.uDimensionType(0).uHeight(i).iLength(2) = 140
            Info.uDimensionType(0).uHeight(i).iLength(3) = 160
            Info.uDimensionType(0).uHeight(i).iLength(4) = 180
            Info.uDimensionType(0).uHeight(i).iLength(5) = 200
            Info.uDimensionType(0).uHeight(i).iLength(6) = 220
            Info.uDimensionType(0).uHeight(i).iLength(7) = 240
            Info.uDimensionType(0).uHeight(i).iLength(8) = 260
            Info.uDimensionType(0).uHeight(i).iLength(9) = 280
            Info.uDimensionType(0).uHeight(i).iLength(10) = 300
        Next
        ' This must follow the loop above so that the double type starts from the finished single
        ' type.
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i As Integer = 0 To UBound(Info.sConnection)
            ' Each of the twelve connection entries gets the same eight codes.
            ReDim Info.sConnection(i).sConnection(7)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "32"
            Info.sConnection(i).sConnection(3) = "67"
            Info.sConnection(i).sConnection(4) = "37"
            Info.sConnection(i).sConnection(5) = "62"
            Info.sConnection(i).sConnection(6) = "11"
            Info.sConnection(i).sConnection(7) = "88"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class


Public Class csDecoLouvreV
    Inherits csRendario
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Deco Louvre Vertical"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName

        Info.sPrefix = "LV*W"
        ' bVersion is set only in this model, and it goes with the Left and Right sVersion lists
        ' assigned to each height below.
        Info.bVersion = True

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' There are eleven heights, 120 to 300. Each gets eighteen lengths, 31 to 128, which
        ' extends the horizontal model's height list and gives 198 sizes per dimension type.
        ReDim Info.uDimensionType(0).uHeight(10)
        Info.uDimensionType(0).uHeight(0).iHeight = 120
        Info.uDimensionType(0).uHeight(1).iHeight = 140
        Info.uDimensionType(0).uHeight(2).iHeight = 160
        Info.uDimensionType(0).uHeight(3).iHeight = 180
        Info.uDimensionType(0).uHeight(4).iHeight = 192
        Info.uDimensionType(0).uHeight(5).iHeight = 200
        Info.uDimensionType(0).uHeight(6).iHeight = 220
        Info.uDimensionType(0).uHeight(7).iHeight = 240
        Info.uDimensionType(0).uHeight(8).iHeight = 260
        Info.uDimensionType(0).uHeight(9).iHeight = 280
        Info.uDimensionType(0).uHeight(10).iHeight = 300
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(17)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 31
            Info.uDimensionType(0).uHeight(i).iLength(1) = 37
            Info.uDimensionType(0).uHeight(i).iLength(2) = 42
            Info.uDimensionType(0).uHeight(i).iLength(3) = 48
            Info.uDimensionType(0).uHeight(i).iLength(4) = 54
            Info.uDimensionType(0).uHeight(i).iLength(5) = 60
            Info.uDimensionType(0).uHeight(i).iLength(6) = 65
            Info.uDimensionType(0).uHeight(i).iLength(7) = 71
            Info.uDimensionType(0).uHeight(i).iLength(8) = 77
            Info.uDimensionType(0).uHeight(i).iLength(9) = 82
            Info.uDimensionType(0).uHeight(i).iLength(10) = 88
            Info.uDimensionType(0).uHeight(i).iLength(11) = 94
            Info.uDimensionType(0).uHeight(i).iLength(12) = 99
            Info.uDimensionType(0).uHeight(i).iLength(13) = 105
            Info.uDimensionType(0).uHeight(i).iLength(14) = 111
            Info.uDimensionType(0).uHeight(i).iLength(15) = 117
            Info.uDimensionType(0).uHeight(i).iLength(16) = 122
            Info.uDimensionType(0).uHeight(i).iLength(17) = 128
            ' Each height offers the Left and Right versions. Make_Code, Make_Search_Code and
            ' Calculate_All use only the first letter, L or R.
            Info.uDimensionType(0).uHeight(i).sVersion = New String() {"Left", "Right"}
        Next
        Info.uDimensionType(1) = Info.uDimensionType(0)
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i As Integer = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i As Integer = 0 To UBound(Info.sConnection)
            ' The bound of 14 gives fifteen codes. Besides the digit pairs they include the letter
            ' pairs MM, LL and RR.
            ReDim Info.sConnection(i).sConnection(14)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "18"
            Info.sConnection(i).sConnection(2) = "81"
            Info.sConnection(i).sConnection(3) = "45"
            Info.sConnection(i).sConnection(4) = "54"
            Info.sConnection(i).sConnection(5) = "32"
            Info.sConnection(i).sConnection(6) = "67"
            Info.sConnection(i).sConnection(7) = "41"
            Info.sConnection(i).sConnection(8) = "58"
            Info.sConnection(i).sConnection(9) = "51"
            Info.sConnection(i).sConnection(10) = "48"
            Info.sConnection(i).sConnection(11) = "22"
            Info.sConnection(i).sConnection(12) = "77"
            Info.sConnection(i).sConnection(13) = "LL"
            Info.sConnection(i).sConnection(14) = "RR"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' The code comes from the base Make_Code, and then every occurrence of "LV" + first letter
        ' of sVersion + "W" is replaced. For example, with sVersion "Left" each "LVLW" becomes
        ' "LV" + the first character of uIn.sType + "W". If that substring is absent, the code is
        ' returned unchanged.
        Dim temp As String = MyBase.Make_Code(uIn)
        temp = Replace(temp, "LV" & Left$(uIn.sVersion, 1) & "W", "LV" & Left$(uIn.sType, 1) & "W")
        Return temp
    End Function
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' The search code gets the same substitution as Make_Code, so both codes keep the same
        ' LV-letter-W pattern.
        Dim temp As String = MyBase.Make_Search_Code(uIn)
        temp = Replace(temp, "LV" & Left$(uIn.sVersion, 1) & "W", "LV" & Left$(uIn.sType, 1) & "W")
        Return temp
    End Function
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, _
                                            ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' If the base calculation fails, the method returns False at once and sCode gets no
        ' version suffix.
        If MyBase.Calculate_All(uIn, uOut) = False Then Return False
        ' A slash and the first letter of the version are appended. For example, sCode "ABC" with
        ' sVersion "Right" becomes "ABC/R", and an empty sVersion leaves a bare trailing "/".
        uOut.sCode = uOut.sCode & "/" & Left$(uIn.sVersion, 1)

        Return True
    End Function
End Class
