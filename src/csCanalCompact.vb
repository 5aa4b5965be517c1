' Describes one radiator model and prices its configurations. Initialize fills the inherited Info
' and LotusInfo with the grille codes, frame codes, sizes and Lotus grouping, so it must run
' before the other members, which read Info.sPrefix and LotusInfo. Calculate_All builds an article
' code and a lookup key. It prices the base unit from the database by that key, then adds a grille
' priced by length. Along the way it writes a numbered step-by-step text report into uOut.sDesc.
Imports CalleTix.modDBs
Imports CalleTix.csRendario

Public Class csCanalCompact
    Inherits csRendario

    ''' <summary>
    ''' Marker meaning "no grille". It appears both as the last grille entry and in the checks in
    ''' Make_Code and Calculate_All.
    ''' </summary>
    Private Const L_NO = "Нет"
    ''''
    Public Overrides Sub Initialize()
        ' Resets both descriptors to their default values before filling them, so nothing set by
        ' an earlier call remains.
        Info = Nothing
        LotusInfo = Nothing
        'Информация о форме, здесь только код и описание
        Info.sName = "Canal Compact"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "CC"
        Info.bVersion = True
        ReDim Info.sGrille(29)
        Info.sGrille(0).sGrille = "DBL"
        Info.sGrille(1).sGrille = "DBN"
        Info.sGrille(2).sGrille = "DBR"
        Info.sGrille(3).sGrille = "DBV"
        Info.sGrille(4).sGrille = "DDB"
        Info.sGrille(5).sGrille = "DMN"
        Info.sGrille(6).sGrille = "DMV"
        Info.sGrille(7).sGrille = "DNA"
        Info.sGrille(8).sGrille = "DNC"
        Info.sGrille(9).sGrille = "DON"
        Info.sGrille(10).sGrille = "DOV"
        Info.sGrille(11).sGrille = "RBL"
        Info.sGrille(12).sGrille = "RBN"
        Info.sGrille(13).sGrille = "RBR"
        Info.sGrille(14).sGrille = "RBV"
        Info.sGrille(15).sGrille = "RDB"
        Info.sGrille(16).sGrille = "RMN"
        Info.sGrille(17).sGrille = "RMV"
        Info.sGrille(18).sGrille = "RNA"
        Info.sGrille(19).sGrille = "RON"
        Info.sGrille(20).sGrille = "ROV"
        Info.sGrille(21).sGrille = "RSS"
        Info.sGrille(22).sGrille = "SBL"
        Info.sGrille(23).sGrille = "SBR"
        Info.sGrille(24).sGrille = "SDB"
        Info.sGrille(25).sGrille = "SNA"
        Info.sGrille(26).sGrille = "SNC"
        Info.sGrille(27).sGrille = "PNC"
        Info.sGrille(28).sGrille = "ANA"
        ' The last entry is the no-grille option, giving 30 choices in indices 0 to 29.
        Info.sGrille(29).sGrille = L_NO
        ' Only DNC, SNC and PNC get colour lists; the other grille entries have no colours
        ' assigned here.
        Info.sGrille(8).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(26).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(27).sColors = New String() {"026", "028"}
        '
        ReDim Info.sFrames(1)
        ' Two frame choices; StandartFrameForGrille decides which one counts as standard for each
        ' grille.
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        '
        ReDim Info.uDimensionType(1)
        ' Type "36" has one height (36) in version "R 1.5" and five lengths, from 178 to 258 in
        ' steps of 20.
        Info.uDimensionType(0).sType = "36"
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 36
        Info.uDimensionType(0).uHeight(0).sVersion = New String() {"R 1.5"}
        ReDim Info.uDimensionType(0).uHeight(0).iLength(4)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 178
        Info.uDimensionType(0).uHeight(0).iLength(1) = 198
        Info.uDimensionType(0).uHeight(0).iLength(2) = 218
        Info.uDimensionType(0).uHeight(0).iLength(3) = 238
        Info.uDimensionType(0).uHeight(0).iLength(4) = 258
        ' Type "47" is listed at height 52 in version "R 4.0", with eight lengths from 189 to 329
        ' in steps of 20.
        Info.uDimensionType(1).sType = "47"
        ReDim Info.uDimensionType(1).uHeight(0)
        Info.uDimensionType(1).uHeight(0).iHeight = 52
        Info.uDimensionType(1).uHeight(0).sVersion = New String() {"R 4.0"}
        ReDim Info.uDimensionType(1).uHeight(0).iLength(7)
        Info.uDimensionType(1).uHeight(0).iLength(0) = 189
        Info.uDimensionType(1).uHeight(0).iLength(1) = 209
        Info.uDimensionType(1).uHeight(0).iLength(2) = 229
        Info.uDimensionType(1).uHeight(0).iLength(3) = 249
        Info.uDimensionType(1).uHeight(0).iLength(4) = 269
        Info.uDimensionType(1).uHeight(0).iLength(5) = 289
        Info.uDimensionType(1).uHeight(0).iLength(6) = 309
        Info.uDimensionType(1).uHeight(0).iLength(7) = 329

        'Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub
    ''' <summary>
    ''' Builds the code from the prefix, a version block, the formatted height and length, the type,
    ''' and then a frame or grille suffix. For grille DBL with frame FBL, the frame is the standard
    ''' one, so the code ends in "/DBL". With frame FNA, it ends in "/FNA/DBL" instead.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        ' Only the exact text "R 1.5" gives "150."; every other version string, including an empty
        ' one, gives "400.".
        If uIn.sVersion = "R 1.5" Then
            Make_Code = Make_Code & "150."
        Else
            Make_Code = Make_Code & "400."
        End If
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
        ' Without a grille the frame is always appended and no colour is added.
        If uIn.sGrille = L_NO Then
            Make_Code = Make_Code & "/" & uIn.sFrame
        Else
            If uIn.sGrilleColor <> Nothing Then
                Make_Code = Make_Code & "." & uIn.sGrilleColor
            End If
            ' The frame is written only when it differs from the standard frame for the chosen
            ' grille.
            If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then
                Make_Code = Make_Code & "/" & uIn.sFrame
            End If
            Make_Code = Make_Code & "/" & uIn.sGrille
        End If
    End Function
    '
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Same leading part as Make_Code, but frame, grille and colour are left out. The key
        ' always ends in "/FNA", so one database row serves every frame choice.
        Make_Search_Code = Info.sPrefix
        If uIn.sVersion = "R 1.5" Then
            Make_Search_Code = Make_Search_Code & "150."
        Else
            Make_Search_Code = Make_Search_Code & "400."
        End If
        Make_Search_Code = Make_Search_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType & "/FNA"
    End Function
    '
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        '
        Dim OneField As DBFields
        Dim iStep As Integer
        Dim fKoeff As Double
        Dim sCode As String
        '
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        '
        'Начало отчета........................................................
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbCrLf
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbCrLf
        ' With no grille, StandartFrameForGrille returns FBL, so an FBL frame is reported as
        ' standard.
        If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
            uOut.sDesc = uOut.sDesc & "Рамка: " & uIn.sFrame & ", стандартная" & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Рамка: " & uIn.sFrame & ", нестандартная" & vbCrLf
        End If
        If uIn.sFrameColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет рамки: " & uIn.sFrameColor & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbCrLf
        If uIn.sGrilleColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & CALC_METHOD
        '....................................................................
        'Начало расчёта.......................................................
        OneField = FindAccessDBCode(uOut.sBaseCode)
        ' A missing database row stops the calculation with False. Fields and report text set
        ' before this point stay in uOut.
        If OneField.sName = Nothing Then Return False
        uOut.sBaseName = OneField.sName
        uOut.dBasePrice = OneField.dPrice
        uOut.dPrice = OneField.dFullPrice
        uOut.dBasePower = OneField.dPower
        uOut.dNValue = OneField.dNValue
        uOut.dWeight = OneField.dWeight
        uOut.sDesc = uOut.sDesc & "1) Прибор " & uIn.sVersion & " (без решетки) с рамкой " & uIn.sFrame & ": "
        uOut.sDesc = uOut.sDesc & Format(OneField.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        ' Counts the numbered report lines; step 1 is the base unit, so the grille, if any,
        ' becomes step 2.
        iStep = 2
        'Если есть решетка
        If uIn.sGrille <> L_NO Then
            ' Each pair of lengths, one per version, shares a grille length in cm. A length not
            ' listed here leaves fKoeff at 0, which scales the grille price and weight to 0.
            Select Case uIn.iLength
                Case 178, 189
                    fKoeff = 174.8
                Case 198, 209
                    fKoeff = 194.8
                Case 218, 229
                    fKoeff = 214.8
                Case 238, 249
                    fKoeff = 234.8
                Case 258, 269
                    fKoeff = 254.8
                Case 289
                    fKoeff = 274.8
                Case 309
                    fKoeff = 294.8
                Case 329
                    fKoeff = 314.8
            End Select
            ' The grille row is looked up without colour; the colour is added to sCode only later,
            ' for the report text.
            sCode = "GRIL0.32.8" & uIn.sGrille
            uOut.sName = Info.sFullName & " " & uIn.sVersion
            OneField = FindAccessDBCode(sCode)
            If OneField.sName = Nothing Then Return False
            'проверка на решетки производства Enka
            If uIn.sGrille <> "PNC" Then
                ' Price and weight per metre are scaled by length in cm. For example, length 269
                ' gives 254.8 cm, so the price becomes price × 2.548.
                OneField.dPrice = OneField.dPrice * fKoeff / 100
                OneField.dFullPrice = OneField.dFullPrice * fKoeff / 100
                OneField.dWeight = OneField.dWeight * fKoeff / 100
            Else
                Dim fTemp As Double

                ' PNC is priced in whole half-metre pieces. For example, 254.8 / 50 = 5.096, which
                ' rounds up to 6 pieces at half the row price each, three times the row price. Its
                ' weight is still scaled linearly.
                fTemp = fKoeff / 50
                fTemp = Math.Ceiling(fTemp)
                OneField.dPrice = fTemp * (OneField.dPrice / 2)
                OneField.dFullPrice = fTemp * (OneField.dFullPrice / 2)
                OneField.dWeight = OneField.dWeight * fKoeff / 100
            End If
            ' The colour is added only to the report text and does not change the grille price.
            If uIn.sGrilleColor <> Nothing Then
                sCode = sCode & "." & uIn.sGrilleColor
            End If
            uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Решетка (" & sCode & " x " & CStr(fKoeff) & " см): "
            uOut.sDesc = uOut.sDesc & Format(OneField.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            iStep = iStep + 1
            ' The grille adds to both price totals and the weight; dBasePower and dNValue keep the
            ' base unit's values.
            uOut.dBasePrice = uOut.dBasePrice + OneField.dPrice
            uOut.dPrice = uOut.dPrice + OneField.dFullPrice
            uOut.dWeight = uOut.dWeight + OneField.dWeight
        Else
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (без решетки)"
        End If
        'Просто округление до десятых...
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Округление до десятых." & vbCrLf
        '....................................................................
        'Вывод итоговой стоимости.............................................
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        'Lotus
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        Return True
        '....................................................................
    End Function
    '
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Dim sTemp As String
        sTemp = sGrille
        ' The grilles listed here are standard with the FNA frame. Every other value, including
        ' the no-grille marker, falls through to FBL.
        Select Case sTemp
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", "RNA", "DNA", "SNA", "RSS", "ANA", "PNC"
                Return "FNA"
        End Select
        Return "FBL"
    End Function

End Class
