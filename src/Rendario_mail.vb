''' <summary>
''' Defines several radiator models, each a csRendario subclass whose Initialize fills Info with its
''' name, article prefix, colours, dimension types, heights, allowed lengths, versions and
''' per-height connection codes, and fills LotusInfo with group and discount text. The grille models
''' also override Make_Code and Make_Search_Code to append "/GR" for a non-default version, and
''' override Calculate_All to set both codes and then run the base initial and final steps. The two
''' skirting models add a looked-up surcharge item for type "11" between those steps. Most classes
''' build their connection table from the type 0 heights, so the heights must be filled first.
''' </summary>
Public Class csNarcis
    Inherits csRendario

    ''' <summary>
    ''' The constructor sets nothing, so Info and LotusInfo stay unset until Initialize runs.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Initialize replaces Info and LotusInfo with new instances, so a second call starts from an
    ''' empty description rather than adding to the old one.
    ''' </summary>
    Overrides Sub Initialize()
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC
        ' sName has to be set before sFullName, which is built from it: RENDARIO_DES_NAME followed
        ' by "Narcis".
        Info.sName = "Narcis"
        Info.sFullName = RENDARIO_DES_NAME + Info.sName
        Info.sPrefix = "NARW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' A single connection entry, tied to the single height 180. ReDim without Preserve gives a
        ' fresh array.
        ReDim Info.sConnection(0)
        Info.sConnection(0).iHeight = 180
        ' Thirteen codes, indices 0 to 12. The bound of this ReDim must stay equal to the last
        ' index assigned below, or the extra assignment raises IndexOutOfRangeException.
        ReDim Info.sConnection(0).sConnection(12)
        Info.sConnection(0).sConnection(0) = "MM"
        Info.sConnection(0).sConnection(1) = "18"
        Info.sConnection(0).sConnection(2) = "81"
        Info.sConnection(0).sConnection(3) = "45"
        Info.sConnection(0).sConnection(4) = "54"
        Info.sConnection(0).sConnection(5) = "32"
        Info.sConnection(0).sConnection(6) = "67"
        Info.sConnection(0).sConnection(7) = "41"
        Info.sConnection(0).sConnection(8) = "58"
        Info.sConnection(0).sConnection(9) = "51"
        Info.sConnection(0).sConnection(10) = "48"
        Info.sConnection(0).sConnection(11) = "22"
        Info.sConnection(0).sConnection(12) = "77"

        ' There is one dimension type whose sType is never assigned, so it keeps its default
        ' value, and it offers only height 180.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 180
        ' Five lengths, from 45 to 97 in steps of 13.
        ReDim Info.uDimensionType(0).uHeight(0).iLength(4)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 45
        Info.uDimensionType(0).uHeight(0).iLength(1) = 58
        Info.uDimensionType(0).uHeight(0).iLength(2) = 71
        Info.uDimensionType(0).uHeight(0).iLength(3) = 84
        Info.uDimensionType(0).uHeight(0).iLength(4) = 97

        ' Group and discount both get the same text, which reads "design radiators RENDARIO".
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
End Class

Public Class csNautica
    Inherits csRendario

    Public Sub New()

    End Sub

    ''' <summary>
    ''' i is used only by the two loops that derive the connection table from the heights.
    ''' </summary>
    Overrides Sub Initialize()
        Dim i As Integer
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC
        Info.sName = "Nautica"
        Info.sFullName = RENDARIO_DES_NAME + Info.sName
        Info.sPrefix = "NAUW"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(0)
        ' Five heights, each with its own length list sized to its entries. For example, height 68
        ' offers only 50, while height 211 offers 60 and 80 but not 50.
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 68
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50

        Info.uDimensionType(0).uHeight(1).iHeight = 116
        ReDim Info.uDimensionType(0).uHeight(1).iLength(1)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iLength(1) = 60

        Info.uDimensionType(0).uHeight(2).iHeight = 141
        ReDim Info.uDimensionType(0).uHeight(2).iLength(1)
        Info.uDimensionType(0).uHeight(2).iLength(0) = 50
        Info.uDimensionType(0).uHeight(2).iLength(1) = 60

        Info.uDimensionType(0).uHeight(3).iHeight = 188
        ReDim Info.uDimensionType(0).uHeight(3).iLength(1)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 50
        Info.uDimensionType(0).uHeight(3).iLength(1) = 60

        Info.uDimensionType(0).uHeight(4).iHeight = 211
        ReDim Info.uDimensionType(0).uHeight(4).iLength(1)
        Info.uDimensionType(0).uHeight(4).iLength(0) = 60
        Info.uDimensionType(0).uHeight(4).iLength(1) = 80

        ' There is one connection entry per height, sized from UBound of the type 0 height list,
        ' so adding a height above extends this table automatically. The heights must be filled
        ' before this line, or the iHeight values copied below are not the final ones.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        ' Every height gets the same four connection codes. The inner ReDim is needed because each
        ' entry's own array has not been allocated yet.
        For i = 0 To UBound(Info.sConnection)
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

Public Class csPanelPlusH
    Inherits csRendario

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Make_Code and Make_Search_Code compare sVersion with X_VER_1 by exact string, so only this
    ''' exact text avoids the "/GR" suffix.
    ''' </summary>
    Private Const X_VER_1 = "W/O Grille"
    Private Const X_VER_2 = "With Grille"

    Overrides Sub Initialize()
        Dim i, j As Integer
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC
        Info.sName = "Panel Plus Horizontal"
        Info.sFullName = RENDARIO_DES_NAME + Info.sName
        Info.sPrefix = "PPHW"
        ' bVersion is set True here, and every height below gets the two-item version list.
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Two dimension types, "11" and "22", whose height, version and length tables are built
        ' identically by the loop over j.
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = "11"
        Info.uDimensionType(1).sType = "22"
        For j = 0 To UBound(Info.uDimensionType)
            ' Ten heights, from 37 to 94.
            ReDim Info.uDimensionType(j).uHeight(9)
            Info.uDimensionType(j).uHeight(0).iHeight = 37
            Info.uDimensionType(j).uHeight(1).iHeight = 43
            Info.uDimensionType(j).uHeight(2).iHeight = 50
            Info.uDimensionType(j).uHeight(3).iHeight = 56
            Info.uDimensionType(j).uHeight(4).iHeight = 62
            Info.uDimensionType(j).uHeight(5).iHeight = 69
            Info.uDimensionType(j).uHeight(6).iHeight = 75
            Info.uDimensionType(j).uHeight(7).iHeight = 81
            Info.uDimensionType(j).uHeight(8).iHeight = 87
            Info.uDimensionType(j).uHeight(9).iHeight = 94
            For i = 0 To UBound(Info.uDimensionType(j).uHeight)
                ' A new two-element array is created for each height, so no two heights share one
                ' version list.
                Info.uDimensionType(j).uHeight(i).sVersion = New String() {X_VER_1, X_VER_2}
            Next
            For i = 0 To UBound(Info.uDimensionType(j).uHeight)
                ' Thirteen lengths, from 60 to 300 in steps of 20, the same for every height of
                ' both types.
                ReDim Info.uDimensionType(j).uHeight(i).iLength(12)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 60
                Info.uDimensionType(j).uHeight(i).iLength(1) = 80
                Info.uDimensionType(j).uHeight(i).iLength(2) = 100
                Info.uDimensionType(j).uHeight(i).iLength(3) = 120
                Info.uDimensionType(j).uHeight(i).iLength(4) = 140
                Info.uDimensionType(j).uHeight(i).iLength(5) = 160
                Info.uDimensionType(j).uHeight(i).iLength(6) = 180
                Info.uDimensionType(j).uHeight(i).iLength(7) = 200
                Info.uDimensionType(j).uHeight(i).iLength(8) = 220
                Info.uDimensionType(j).uHeight(i).iLength(9) = 240
                Info.uDimensionType(j).uHeight(i).iLength(10) = 260
                Info.uDimensionType(j).uHeight(i).iLength(11) = 280
                Info.uDimensionType(j).uHeight(i).iLength(12) = 300
            Next
        Next

        ' Connections are taken from the type 0 heights only. This covers type "22" just because
        ' both types use the same ten heights; different heights on type "22" would get no
        ' connection entry.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ' Eight connection codes per height, the same set for all ten heights.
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

    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Starts from the base article code and appends "/GR" whenever sVersion is not exactly
        ' X_VER_1, so an empty or unknown version also gets the suffix. For example, X_VER_2
        ' yields the base code plus "/GR".
        Make_Code = MyBase.Make_Code(uIn)
        If uIn.sVersion <> X_VER_1 Then Make_Code = Make_Code + "/GR"
    End Function

    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Uses the same condition as Make_Code, so for this model the article code and the search
        ' code always agree on the "/GR" suffix.
        Make_Search_Code = MyBase.Make_Search_Code(uIn)
        If uIn.sVersion <> X_VER_1 Then Make_Search_Code = Make_Search_Code + "/GR"
    End Function

    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' The codes are set first through the overridden Make_Search_Code and Make_Code, so uOut
        ' already holds them even when the initial steps fail and False is returned.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        ' lPos is the running item number handed to both step helpers. This model adds no item of
        ' its own between them.
        Dim lPos As Integer = 1
        '================================ (1)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, lPos) Then Return False
        '================================ (5)
        Calculate_Design_Final_Steps(uIn, uOut, lPos)
        ' Returns True whatever the final steps did, because the result of
        ' Calculate_Design_Final_Steps is not checked.
        Return True
    End Function
End Class

Public Class csPanelPlusSkirting
    Inherits csRendario

    Public Sub New()

    End Sub

    Overrides Sub Initialize()
        Dim i, j As Integer
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC
        Info.sName = "Panel Plus Skirting"
        Info.sFullName = RENDARIO_DES_NAME + Info.sName
        Info.sPrefix = "PPHW"
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Three dimension types, "11", "22" and "34". Each gets the same four heights: 12, 18, 24
        ' and 31.
        ReDim Info.uDimensionType(2)
        Info.uDimensionType(0).sType = "11"
        Info.uDimensionType(1).sType = "22"
        Info.uDimensionType(2).sType = "34"
        For j = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(j).uHeight(3)
            Info.uDimensionType(j).uHeight(0).iHeight = 12
            Info.uDimensionType(j).uHeight(1).iHeight = 18
            Info.uDimensionType(j).uHeight(2).iHeight = 24
            Info.uDimensionType(j).uHeight(3).iHeight = 31
            ' Heights 0 and 1 (12 and 18) get 17 lengths: 100 to 380 in steps of 20, then 420 and
            ' 460. The bound 2 is fixed, so it must be changed if heights are added or reordered.
            i = 0
            Do While i < 2
                ' RENDARIO_STANDARD is the version that Make_Code, Make_Search_Code and
                ' Calculate_All treat as plain; the second entry is any other value.
                Info.uDimensionType(j).uHeight(i).sVersion = New String() {RENDARIO_STANDARD, "With Top Grille"}
                ReDim Info.uDimensionType(j).uHeight(i).iLength(16)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 100
                Info.uDimensionType(j).uHeight(i).iLength(1) = 120
                Info.uDimensionType(j).uHeight(i).iLength(2) = 140
                Info.uDimensionType(j).uHeight(i).iLength(3) = 160
                Info.uDimensionType(j).uHeight(i).iLength(4) = 180
                Info.uDimensionType(j).uHeight(i).iLength(5) = 200
                Info.uDimensionType(j).uHeight(i).iLength(6) = 220
                Info.uDimensionType(j).uHeight(i).iLength(7) = 240
                Info.uDimensionType(j).uHeight(i).iLength(8) = 260
                Info.uDimensionType(j).uHeight(i).iLength(9) = 280
                Info.uDimensionType(j).uHeight(i).iLength(10) = 300
                Info.uDimensionType(j).uHeight(i).iLength(11) = 320
                Info.uDimensionType(j).uHeight(i).iLength(12) = 340
                Info.uDimensionType(j).uHeight(i).iLength(13) = 360
                Info.uDimensionType(j).uHeight(i).iLength(14) = 380
                Info.uDimensionType(j).uHeight(i).iLength(15) = 420
                Info.uDimensionType(j).uHeight(i).iLength(16) = 460
                i += 1
            Loop
            ' i is reset to 2, so this loop carries on where the first stopped. Heights 24 and 31
            ' get 13 lengths, 60 to 300 in steps of 20, and the bound 4 must match ReDim
            ' uHeight(3) above.
            i = 2
            Do While i < 4
                Info.uDimensionType(j).uHeight(i).sVersion = New String() {RENDARIO_STANDARD, "With Top Grille"}
                ReDim Info.uDimensionType(j).uHeight(i).iLength(12)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 60
                Info.uDimensionType(j).uHeight(i).iLength(1) = 80
                Info.uDimensionType(j).uHeight(i).iLength(2) = 100
                Info.uDimensionType(j).uHeight(i).iLength(3) = 120
                Info.uDimensionType(j).uHeight(i).iLength(4) = 140
                Info.uDimensionType(j).uHeight(i).iLength(5) = 160
                Info.uDimensionType(j).uHeight(i).iLength(6) = 180
                Info.uDimensionType(j).uHeight(i).iLength(7) = 200
                Info.uDimensionType(j).uHeight(i).iLength(8) = 220
                Info.uDimensionType(j).uHeight(i).iLength(9) = 240
                Info.uDimensionType(j).uHeight(i).iLength(10) = 260
                Info.uDimensionType(j).uHeight(i).iLength(11) = 280
                Info.uDimensionType(j).uHeight(i).iLength(12) = 300
                i += 1
            Loop
        Next

        ' Connection entries come from the type 0 heights, which all three types share, so each of
        ' the four heights gets the same eight codes.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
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

    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = MyBase.Make_Code(uIn)
        ' Any version other than RENDARIO_STANDARD counts as having a grille, including an empty
        ' or misspelt one. So the article code gets "/GR" for every type, even type 11, whose
        ' search code stays without it.
        If uIn.sVersion <> RENDARIO_STANDARD Then Make_Code = Make_Code + "/GR"
    End Function

    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' For types "22" and "34", a non-standard version adds "/GR" to the search code. For type
        ' "11" the search code stays plain, and Calculate_All charges the grille as a separate
        ' surcharge item instead.
        Make_Search_Code = MyBase.Make_Search_Code(uIn)
        If uIn.sVersion <> RENDARIO_STANDARD Then
            If uIn.sType = "22" Or uIn.sType = "34" Then Make_Search_Code = Make_Search_Code + "/GR"
        End If
    End Function

    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' The order is search code and article code, then the initial steps, then the type "11"
        ' surcharge, then the final steps. lPos carries the item number through all of them.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        Dim lPos As Integer = 1
        '================================ (1)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, lPos) Then Return False
        '================================ (2)
        If uIn.sType = "11" Then
            If uIn.sVersion <> RENDARIO_STANDARD Then
                Dim sCode As String, uFind As DBFields
                sCode = "9601"
                ' The colour digit is "0" when uIn.sColor exactly matches an entry of
                ' sStandartColors ("001" or "233") and "1" otherwise. So "233" gives "96010", and
                ' any other colour, the empty string included, gives "96011".
                If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
                    sCode = sCode & "0"
                Else
                    sCode = sCode & "1"
                End If
                ' The surcharge article code is "9601", then the colour digit, then ".000",
                ' then the length formatted with RENDARIO_000, then "20". For example, colour
                ' "233" and length 100 give "96010.000", then 100 formatted with RENDARIO_000,
                ' then "20".
                sCode = sCode & ".000" & Format(uIn.iLength, RENDARIO_000) + "20"
                ' FindAccessDBCode looks up the built surcharge code, and an empty sName is taken
                ' to mean no such article.
                uFind = FindAccessDBCode(sCode)
                ' A missing surcharge article ends the calculation with False after the initial
                ' steps have already written to uOut and before the final steps run.
                If uFind.sName = "" Then Return False
                ' The surcharge weight and price are added onto the totals left by the initial
                ' steps.
                uOut.dWeight += uFind.dWeight : uOut.dPrice += uFind.dPrice
                ' The item line starts with lPos and names the surcharge, which reads "surcharge
                ' for the top grille", with its code. The next line appends the price formatted
                ' with RENDARIO_ROUND, a euro sign and a line break.
                uOut.sDesc = uOut.sDesc & lPos.ToString + ") " & "Доплата за верхнюю решетку (" & sCode & "): " & ""
                uOut.sDesc = uOut.sDesc & Format(uFind.dPrice, RENDARIO_ROUND) & " €." & vbCrLf
                ' lPos is advanced so the final steps number their items after the surcharge.
                lPos += 1
            End If
        End If
        '================================ (3) - (5)
        Calculate_Design_Final_Steps(uIn, uOut, lPos)
        Return True
    End Function
End Class

Public Class csPanelPlusSkirtingFS
    Inherits csRendario

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds the same tables as csPanelPlusSkirting and differs only in name and prefix. A change
    ''' to heights, lengths or versions in one class must be repeated in the other to keep them
    ''' alike.
    ''' </summary>
    Overrides Sub Initialize()
        Dim i, j As Integer
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC
        Info.sName = "Panel Plus Skirting Free-standing"
        Info.sFullName = RENDARIO_DES_NAME + Info.sName
        ' Unlike csPanelPlusSkirting, this prefix is "PPHF", so the base codes for the two
        ' skirting models start differently.
        Info.sPrefix = "PPHF"
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(2)
        Info.uDimensionType(0).sType = "11"
        Info.uDimensionType(1).sType = "22"
        Info.uDimensionType(2).sType = "34"
        For j = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(j).uHeight(3)
            Info.uDimensionType(j).uHeight(0).iHeight = 12
            Info.uDimensionType(j).uHeight(1).iHeight = 18
            Info.uDimensionType(j).uHeight(2).iHeight = 24
            Info.uDimensionType(j).uHeight(3).iHeight = 31
            i = 0
            ' Heights 12 and 18 get the 17-entry table, 100 to 380 in steps of 20, then 420 and
            ' 460.
            Do While i < 2
                Info.uDimensionType(j).uHeight(i).sVersion = New String() {RENDARIO_STANDARD, "With Top Grille"}
                ReDim Info.uDimensionType(j).uHeight(i).iLength(16)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 100
                Info.uDimensionType(j).uHeight(i).iLength(1) = 120
                Info.uDimensionType(j).uHeight(i).iLength(2) = 140
                Info.uDimensionType(j).uHeight(i).iLength(3) = 160
                Info.uDimensionType(j).uHeight(i).iLength(4) = 180
                Info.uDimensionType(j).uHeight(i).iLength(5) = 200
                Info.uDimensionType(j).uHeight(i).iLength(6) = 220
                Info.uDimensionType(j).uHeight(i).iLength(7) = 240
                Info.uDimensionType(j).uHeight(i).iLength(8) = 260
                Info.uDimensionType(j).uHeight(i).iLength(9) = 280
                Info.uDimensionType(j).uHeight(i).iLength(10) = 300
                Info.uDimensionType(j).uHeight(i).iLength(11) = 320
                Info.uDimensionType(j).uHeight(i).iLength(12) = 340
                Info.uDimensionType(j).uHeight(i).iLength(13) = 360
                Info.uDimensionType(j).uHeight(i).iLength(14) = 380
                Info.uDimensionType(j).uHeight(i).iLength(15) = 420
                Info.uDimensionType(j).uHeight(i).iLength(16) = 460
                i += 1
            Loop
            i = 2
            ' Heights 24 and 31 get 13 lengths, 60 to 300. The bound 4 must match ReDim
            ' uHeight(3).
            Do While i < 4
                Info.uDimensionType(j).uHeight(i).sVersion = New String() {RENDARIO_STANDARD, "With Top Grille"}
                ReDim Info.uDimensionType(j).uHeight(i).iLength(12)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 60
                Info.uDimensionType(j).uHeight(i).iLength(1) = 80
                Info.uDimensionType(j).uHeight(i).iLength(2) = 100
                Info.uDimensionType(j).uHeight(i).iLength(3) = 120
                Info.uDimensionType(j).uHeight(i).iLength(4) = 140
                Info.uDimensionType(j).uHeight(i).iLength(5) = 160
                Info.uDimensionType(j).uHeight(i).iLength(6) = 180
                Info.uDimensionType(j).uHeight(i).iLength(7) = 200
                Info.uDimensionType(j).uHeight(i).iLength(8) = 220
                Info.uDimensionType(j).uHeight(i).iLength(9) = 240
                Info.uDimensionType(j).uHeight(i).iLength(10) = 260
                Info.uDimensionType(j).uHeight(i).iLength(11) = 280
                Info.uDimensionType(j).uHeight(i).iLength(12) = 300
                i += 1
            Loop
        Next

        ' All three types share the type 0 heights, so one connection entry per height serves
        ' every type.
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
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

    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = MyBase.Make_Code(uIn)
        ' Any version other than RENDARIO_STANDARD, empty or unknown included, adds "/GR" to the
        ' article code for all types. The search code skips it for type 11.
        If uIn.sVersion <> RENDARIO_STANDARD Then Make_Code = Make_Code + "/GR"
    End Function

    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Type "11" keeps a plain search code for any version; only "22" and "34" get "/GR" here.
        Make_Search_Code = MyBase.Make_Search_Code(uIn)
        If uIn.sVersion <> RENDARIO_STANDARD Then
            If uIn.sType = "22" Or uIn.sType = "34" Then Make_Search_Code = Make_Search_Code + "/GR"
        End If
    End Function

    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' Follows the same sequence as csPanelPlusSkirting.Calculate_All: codes, initial steps,
        ' type "11" surcharge, final steps.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        Dim lPos As Integer = 1
        '================================ (1)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, lPos) Then Return False
        '================================ (2)
        If uIn.sType = "11" Then
            If uIn.sVersion <> RENDARIO_STANDARD Then
                Dim sCode As String, uFind As DBFields
                sCode = "9601"
                ' "001" or "233" gives digit "0" and any other colour gives "1". For example,
                ' colour "100" yields "96011".
                If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
                    sCode = sCode & "0"
                Else
                    sCode = sCode & "1"
                End If
                ' "+" binds tighter than "&", so the formatted length is joined to "20" first.
                ' Both are strings, so the result is the same plain concatenation as in
                ' csPanelPlusSkirting.
                sCode = sCode & ".000" & Format(uIn.iLength, RENDARIO_000) + "20"
                uFind = FindAccessDBCode(sCode)
                ' When the surcharge article is missing, False is returned and the final steps
                ' never run.
                If uFind.sName = "" Then Return False
                uOut.dWeight += uFind.dWeight : uOut.dPrice += uFind.dPrice
                uOut.sDesc = uOut.sDesc & lPos.ToString + ") " & "Доплата за верхнюю решетку (" & sCode & "): " & ""
                uOut.sDesc = uOut.sDesc & Format(uFind.dPrice, RENDARIO_ROUND) & " €." & vbCrLf
                ' The next item number passes on to Calculate_Design_Final_Steps.
                lPos += 1
            End If
        End If
        '================================ (3) - (5)
        Calculate_Design_Final_Steps(uIn, uOut, lPos)
        Return True
    End Function
End Class
