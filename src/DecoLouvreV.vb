' Defines two vertical louvre radiator products for the csRendario base: a free-standing one
' (csDecoLouvreVFS) and a perpendicular one (csDecoLouvreVFSP). Initialize fills Info with a
' single and a double dimension type. Each type has a height list, a length list and Left/Right
' versions per height, plus one connection list per height. Make_Code and Make_Search_Code take
' the base codes and replace the version letter after "LV" with the type letter. Calculate_All
' chains both codes with the base calculation steps and a colour-dependent surcharge, then appends
' the version letter to the final code.
Imports CalleTix.csRendario

Public Class csDecoLouvreVFS
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        ' Info and LotusInfo are created anew on each call, so Initialize rebuilds the whole
        ' catalogue rather than adding to an earlier one.
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Louvre Vertical Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        ' The product prefix keeps F after the placeholder while the search prefix keeps W.
        ' Make_Code and Make_Search_Code match exactly these letters, so changing either prefix
        ' means changing the matching Replace pattern.
        Info.sPrefix = "LV*F"
        Info.sSearchPrefix = "LV*W"
        ' Versions are switched on, and each height below offers Left and Right; Calculate_All
        ' appends the first letter of the chosen one as a /L or /R suffix.
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' A colour found in this list selects surcharge code ending 0 in Calculate_All; any other
        ' colour, including one differing only in case or padding, selects 1.
        Info.sStandartColors = New String() {"001", "233"}
        ' Two entries: index 0 is the single type and index 1 the double type, which is copied
        ' from index 0 further down.
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' ReDim(10) gives eleven heights, 120 to 300; every later loop sizes itself from UBound of
        ' this array, so adding a height needs a larger bound plus one more assignment.
        ReDim Info.uDimensionType(0).uHeight(10)
        'Height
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
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' ReDim inside the loop gives each height its own 14-entry length array, all holding
            ' the same values 54 to 128.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(13)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 54
            Info.uDimensionType(0).uHeight(i).iLength(1) = 60
            Info.uDimensionType(0).uHeight(i).iLength(2) = 65
            Info.uDimensionType(0).uHeight(i).iLength(3) = 71
            Info.uDimensionType(0).uHeight(i).iLength(4) = 77
            Info.uDimensionType(0).uHeight(i).iLength(5) = 82
            Info.uDimensionType(0).uHeight(i).iLength(6) = 88
            Info.uDimensionType(0).uHeight(i).iLength(7) = 94
            Info.uDimensionType(0).uHeight(i).iLength(8) = 99
            Info.uDimensionType(0).uHeight(i).iLength(9) = 105
            Info.uDimensionType(0).uHeight(i).iLength(10) = 111
            Info.uDimensionType(0).uHeight(i).iLength(11) = 117
            Info.uDimensionType(0).uHeight(i).iLength(12) = 122
            Info.uDimensionType(0).uHeight(i).iLength(13) = 128
            'Version
            Info.uDimensionType(0).uHeight(i).sVersion = New String() {"Left", "Right"}
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        ' The elements are structures, since they are written right after ReDim without New, so
        ' the copy above is by value but both types still point to the same uHeight array. Only
        ' sType differs, and editing heights of one type afterwards would change the other.
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Connection entries follow the height order index for index, so sConnection(i)
            ' describes uHeight(i).
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' Every height receives the same 15 connection codes, each in its own array.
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
        Next i

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    'Make Code
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim CodeTmp As String
        ' Example: with sVersion "Left", every "LVLF" in the base code becomes "LV", the first
        ' letter of sType and "F". Replace is case-sensitive and changes all occurrences; a base
        ' code without that segment is returned unchanged.
        CodeTmp = MyBase.Make_Code(uIn)
        'Height Prefix
        CodeTmp = Replace(CodeTmp, "LV" & Left(uIn.sVersion, 1) & "F", "LV" & Left(uIn.sType, 1) & "F")

        Return CodeTmp
    End Function

    'Make Search Code
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Same swap as Make_Code but keyed on W, the letter kept by the search prefix LV*W.
        Dim CodeTmp As String
        'Make Base Code
        CodeTmp = MyBase.Make_Search_Code(uIn)

        'Height Prefix
        CodeTmp = Replace(CodeTmp, "LV" & Left(uIn.sVersion, 1) & "W", "LV" & Left(uIn.sType, 1) & "W")

        Return CodeTmp
    End Function

    'Calculate All
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim CodeTmp As String
        Dim iStep As Integer

        'Make Base Search Code
        uOut.sBaseCode = Me.Make_Search_Code(uIn)
        'Make Real Code
        uOut.sCode = Me.Make_Code(uIn)

        ' iStep starts at 1 and is handed to each calculation step in turn. If the initial steps
        ' fail, False is returned with sBaseCode and sCode already set.
        iStep = 1
        'Call Calculate First Steps
        If Not Me.Calculate_Design_Initial_Steps(uIn, uOut, iStep) Then Return False

        'Determine Surcharge type
        CodeTmp = "JHL.LVSF"

        ' Example: sColor "233" gives JHL.LVSF0 and "005" gives JHL.LVSF1. IndexOf returns -1 for
        ' any non-member, Nothing included, so those take the 1 branch.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            CodeTmp = CodeTmp & "0"
        Else
            CodeTmp = CodeTmp & "1"
        End If

        'Call Calculate Surcharge
        If Not Me.Calculate_Surcharge(CodeTmp, uOut, iStep) Then Return False

        ' The result of the final steps is not checked, so True is returned once the surcharge
        ' step has succeeded.
        Call Me.Calculate_Design_Final_Steps(uIn, uOut, iStep)

        ' Appended after all steps, so for version Right a code X becomes X/R, and the steps above
        ' see uOut.sCode without this suffix.
        uOut.sCode = uOut.sCode & "/" & Left(uIn.sVersion, 1)

        Return True
    End Function
End Class


''' <summary>
''' Perpendicular variant with the same flow as the class above, with these differences: seven
''' heights (120 to 220), the first ten lengths (54 to 105), and 13 connection codes without 32 and
''' 67. Its product prefix is LV*S and its surcharge code is JHL.LVSS.
''' </summary>
Public Class csDecoLouvreVFSP
    Inherits csRendario

    'Initialize This Rendario Product
    Public Overrides Sub Initialize()
        'Common Info
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Deco Louvre Vertical Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        ' S is the letter Make_Code in this class matches; the search prefix stays LV*W, shared
        ' with the free-standing class.
        Info.sPrefix = "LV*S"
        Info.sSearchPrefix = "LV*W"
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.uDimensionType(1)

        'Single Type
        Info.uDimensionType(0).sType = RENDARIO_SINGLE
        ' ReDim(6) gives seven heights.
        ReDim Info.uDimensionType(0).uHeight(6)
        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 120
        Info.uDimensionType(0).uHeight(1).iHeight = 140
        Info.uDimensionType(0).uHeight(2).iHeight = 160
        Info.uDimensionType(0).uHeight(3).iHeight = 180
        Info.uDimensionType(0).uHeight(4).iHeight = 192
        Info.uDimensionType(0).uHeight(5).iHeight = 200
        Info.uDimensionType(0).uHeight(6).iHeight = 220
        'Length
        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(9)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 54
            Info.uDimensionType(0).uHeight(i).iLength(1) = 60
            Info.uDimensionType(0).uHeight(i).iLength(2) = 65
            Info.uDimensionType(0).uHeight(i).iLength(3) = 71
            Info.uDimensionType(0).uHeight(i).iLength(4) = 77
            Info.uDimensionType(0).uHeight(i).iLength(5) = 82
            Info.uDimensionType(0).uHeight(i).iLength(6) = 88
            Info.uDimensionType(0).uHeight(i).iLength(7) = 94
            Info.uDimensionType(0).uHeight(i).iLength(8) = 99
            Info.uDimensionType(0).uHeight(i).iLength(9) = 105
            'Version
            Info.uDimensionType(0).uHeight(i).sVersion = New String() {"Left", "Right"}
        Next i

        'Double Type
        Info.uDimensionType(1) = Info.uDimensionType(0)
        ' As in the first class, index 1 shares the uHeight array with index 0 and differs only in
        ' sType.
        Info.uDimensionType(1).sType = RENDARIO_DOUBLE

        'Connection
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        'Connection Heights
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next i

        'Connections
        For i = 0 To UBound(Info.sConnection)
            ' Thirteen codes per height, identical for all heights.
            ReDim Info.sConnection(i).sConnection(12)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "18"
            Info.sConnection(i).sConnection(2) = "81"
            Info.sConnection(i).sConnection(3) = "45"
            Info.sConnection(i).sConnection(4) = "54"
            Info.sConnection(i).sConnection(5) = "41"
            Info.sConnection(i).sConnection(6) = "58"
            Info.sConnection(i).sConnection(7) = "51"
            Info.sConnection(i).sConnection(8) = "48"
            Info.sConnection(i).sConnection(9) = "22"
            Info.sConnection(i).sConnection(10) = "77"
            Info.sConnection(i).sConnection(11) = "LL"
            Info.sConnection(i).sConnection(12) = "RR"
        Next i

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    'Make Code
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim CodeTmp As String
        ' With version Left, "LVLS" becomes "LV", the type letter and "S".
        CodeTmp = MyBase.Make_Code(uIn)
        'Height Prefix
        CodeTmp = Replace(CodeTmp, "LV" & Left(uIn.sVersion, 1) & "S", "LV" & Left(uIn.sType, 1) & "S")

        Return CodeTmp
    End Function

    'Make Search Code
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim CodeTmp As String
        'Make Base Code
        CodeTmp = MyBase.Make_Search_Code(uIn)

        'Height Prefix
        CodeTmp = Replace(CodeTmp, "LV" & Left(uIn.sVersion, 1) & "W", "LV" & Left(uIn.sType, 1) & "W")

        Return CodeTmp
    End Function

    'Calculate All
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim CodeTmp As String
        Dim iStep As Integer

        'Make Base Search Code
        uOut.sBaseCode = Me.Make_Search_Code(uIn)
        'Make Real Code
        uOut.sCode = Me.Make_Code(uIn)

        iStep = 1
        'Call Calculate First Steps
        If Not Me.Calculate_Design_Initial_Steps(uIn, uOut, iStep) Then Return False

        'Determine Surcharge type
        CodeTmp = "JHL.LVSS"

        ' Example: standard colour "001" gives JHL.LVSS0; any other colour gives JHL.LVSS1.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            CodeTmp = CodeTmp & "0"
        Else
            CodeTmp = CodeTmp & "1"
        End If

        'Call Calculate Surcharge
        If Not Me.Calculate_Surcharge(CodeTmp, uOut, iStep) Then Return False

        Call Me.Calculate_Design_Final_Steps(uIn, uOut, iStep)

        ' Appended last, so version Left turns code X into X/L.
        uOut.sCode = uOut.sCode & "/" & Left(uIn.sVersion, 1)

        Return True
    End Function

End Class
