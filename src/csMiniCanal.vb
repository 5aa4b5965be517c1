' Describes one csRendario product line and prices a chosen configuration of it. Initialize fills
' the inherited Info and LotusInfo with the selectable grilles, frames, corners and the
' type/height/length grid, so it must run before the other methods, which read Info.sPrefix,
' Info.sFullName and LotusInfo. Make_Code turns a selection into the full order code, and
' Make_Search_Code builds the shorter key used to find the base price row. Calculate_All ties them
' together: it writes a text description, maps a non-standard length onto a table length, looks up
' the base row, then adds or subtracts surcharges and rounds. StandartFrameForGrille supplies the
' default frame for a grille, which both code building and the description compare against.
Imports VB = Microsoft.VisualBasic

Public Class csMiniCanal
    Inherits csRendario

    ''' <summary>
    ''' Sentinel meaning "none", used in all methods here. It is the last grille and frame entry and
    ''' the first corner entry, and StandartFrameForGrille returns it for any grille it does not
    ''' know.
    ''' </summary>
    Private Const L_NO As String = "Нет"

    Public Overrides Sub Initialize()

        ' Fresh instances are assigned on every call, so calling Initialize again rebuilds the
        ' catalog rather than adding to an existing one.
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC

        Info.sName = "Mini Canal"
        Info.sFullName = "Радиатор Rendario Mini Canal"
        Info.sPrefix = "MI"
        Info.bPossibleDifferentLength = True
        Info.bPossibleNS = True

        ' Thirty grille entries (indices 0 to 29). Only entries 24, 25 and 27 receive a color list
        ' below; the rest get none here.
        Info.sGrille = New csRendario.GrillesTypesAndColors(29) {}
        Info.sGrille(00).sGrille = "DMN"
        Info.sGrille(01).sGrille = "DON"
        Info.sGrille(02).sGrille = "DBN"
        Info.sGrille(03).sGrille = "DMV"
        Info.sGrille(04).sGrille = "DOV"
        Info.sGrille(05).sGrille = "DBV"
        Info.sGrille(06).sGrille = "RMN"
        Info.sGrille(07).sGrille = "RMV"
        Info.sGrille(08).sGrille = "RON"
        Info.sGrille(09).sGrille = "RBN"
        Info.sGrille(10).sGrille = "ROV"
        Info.sGrille(11).sGrille = "RBV"
        Info.sGrille(12).sGrille = "RNA"
        Info.sGrille(13).sGrille = "RBL"
        Info.sGrille(14).sGrille = "RDB"
        Info.sGrille(15).sGrille = "RBR"
        Info.sGrille(16).sGrille = "DNA"
        Info.sGrille(17).sGrille = "DBL"
        Info.sGrille(18).sGrille = "DDB"
        Info.sGrille(19).sGrille = "DBR"
        Info.sGrille(20).sGrille = "SNA"
        Info.sGrille(21).sGrille = "SBL"
        Info.sGrille(22).sGrille = "SDB"
        Info.sGrille(23).sGrille = "SBR"
        Info.sGrille(24).sGrille = "DNC"
        Info.sGrille(25).sGrille = "SNC"
        Info.sGrille(26).sGrille = "RSS"
        Info.sGrille(27).sGrille = "PNC"
        Info.sGrille(28).sGrille = "ANA"
        Info.sGrille(29).sGrille = L_NO

        Info.sGrille(24).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        ' Entry 27 is limited to exactly two colors, unlike 24 and 25, which share the full list.
        Info.sGrille(27).sColors = New String(1) {"026", "028"}

        ' Seven frame entries. Only FNC has a color list, which matches Make_Code writing a frame
        ' color only when the frame is FNC. ZFR is the one frame that switches the code head to
        ' "CZ0".
        Info.sFrames = New csRendario.FramesTypesAndColors(6) {}
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        Info.sFrames(2).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sFrames(3).sFrame = "FDB"
        Info.sFrames(4).sFrame = "FBR"
        Info.sFrames(5).sFrame = "ZFR"
        Info.sFrames(6).sFrame = L_NO

        ' Indices 1 to 4 are the four single corners, and 5 to 14 are paired values joined by "/".
        ' Calculate_All treats exactly those four single strings as single corners and everything
        ' else as double. The corner price key takes the last three characters of the string, so
        ' "TW090/TM135" contributes "135".
        Info.sCorner = New String(14) {}
        Info.sCorner(00) = L_NO
        Info.sCorner(01) = "M090"
        Info.sCorner(02) = "W090"
        Info.sCorner(03) = "M135"
        Info.sCorner(04) = "W135"
        Info.sCorner(05) = "TW090/TM090"
        Info.sCorner(06) = "TW135/TM135"
        Info.sCorner(07) = "TW090/TM135"
        Info.sCorner(08) = "PW090/PW135"
        Info.sCorner(09) = "PW090/PW090"
        Info.sCorner(10) = "PM090/PM090"
        Info.sCorner(11) = "PM135/PM135"
        Info.sCorner(12) = "PW135/PW135"
        Info.sCorner(13) = "TW135/TM090"
        Info.sCorner(14) = "PM090/PM135"

        ' Five types: "14" has heights 9, 11 and 14; "18" has 9 and 11; "26", "34" and "42" have
        ' 9, 11, 14 and 19. Every height gets the same 25 lengths. These run from 70 to 130 in
        ' steps of 10, then from 150 to 490 in steps of 20. Calculate_All rejects non-standard
        ' lengths outside 70 to 490, the ends of this list.
        Info.uDimensionType = New csRendario.DimensionType(4) {}
        Info.uDimensionType(0).sType = "14"
        For i As Integer = 0 To 0
            Info.uDimensionType(i).uHeight = New csRendario.HeightAndLenght(2) {}
            Info.uDimensionType(i).uHeight(0).iHeight = 09
            Info.uDimensionType(i).uHeight(1).iHeight = 11
            Info.uDimensionType(i).uHeight(2).iHeight = 14
            For t As Integer = 0 To 2
                ' Each height gets its own 25-element array (New Integer(24)), so changing one
                ' height's lengths later does not affect the others.
                Info.uDimensionType(i).uHeight(t).iLength = New Integer(24) {}
                Info.uDimensionType(i).uHeight(t).iLength(00) = 070
                Info.uDimensionType(i).uHeight(t).iLength(01) = 080
                Info.uDimensionType(i).uHeight(t).iLength(02) = 090
                Info.uDimensionType(i).uHeight(t).iLength(03) = 100
                Info.uDimensionType(i).uHeight(t).iLength(04) = 110
                Info.uDimensionType(i).uHeight(t).iLength(05) = 120
                Info.uDimensionType(i).uHeight(t).iLength(06) = 130
                Info.uDimensionType(i).uHeight(t).iLength(07) = 150
                Info.uDimensionType(i).uHeight(t).iLength(08) = 170
                Info.uDimensionType(i).uHeight(t).iLength(09) = 190
                Info.uDimensionType(i).uHeight(t).iLength(10) = 210
                Info.uDimensionType(i).uHeight(t).iLength(11) = 230
                Info.uDimensionType(i).uHeight(t).iLength(12) = 250
                Info.uDimensionType(i).uHeight(t).iLength(13) = 270
                Info.uDimensionType(i).uHeight(t).iLength(14) = 290
                Info.uDimensionType(i).uHeight(t).iLength(15) = 310
                Info.uDimensionType(i).uHeight(t).iLength(16) = 330
                Info.uDimensionType(i).uHeight(t).iLength(17) = 350
                Info.uDimensionType(i).uHeight(t).iLength(18) = 370
                Info.uDimensionType(i).uHeight(t).iLength(19) = 390
                Info.uDimensionType(i).uHeight(t).iLength(20) = 410
                Info.uDimensionType(i).uHeight(t).iLength(21) = 430
                Info.uDimensionType(i).uHeight(t).iLength(22) = 450
                Info.uDimensionType(i).uHeight(t).iLength(23) = 470
                Info.uDimensionType(i).uHeight(t).iLength(24) = 490
            Next
        Next

        Info.uDimensionType(1).sType = "18"
        For i As Integer = 1 To 1
            Info.uDimensionType(i).uHeight = New csRendario.HeightAndLenght(1) {}
            Info.uDimensionType(i).uHeight(0).iHeight = 09
            Info.uDimensionType(i).uHeight(1).iHeight = 11
            For t As Integer = 0 To 1
                Info.uDimensionType(i).uHeight(t).iLength = New Integer(24) {}
                Info.uDimensionType(i).uHeight(t).iLength(00) = 070
                Info.uDimensionType(i).uHeight(t).iLength(01) = 080
                Info.uDimensionType(i).uHeight(t).iLength(02) = 090
                Info.uDimensionType(i).uHeight(t).iLength(03) = 100
                Info.uDimensionType(i).uHeight(t).iLength(04) = 110
                Info.uDimensionType(i).uHeight(t).iLength(05) = 120
                Info.uDimensionType(i).uHeight(t).iLength(06) = 130
                Info.uDimensionType(i).uHeight(t).iLength(07) = 150
                Info.uDimensionType(i).uHeight(t).iLength(08) = 170
                Info.uDimensionType(i).uHeight(t).iLength(09) = 190
                Info.uDimensionType(i).uHeight(t).iLength(10) = 210
                Info.uDimensionType(i).uHeight(t).iLength(11) = 230
                Info.uDimensionType(i).uHeight(t).iLength(12) = 250
                Info.uDimensionType(i).uHeight(t).iLength(13) = 270
                Info.uDimensionType(i).uHeight(t).iLength(14) = 290
                Info.uDimensionType(i).uHeight(t).iLength(15) = 310
                Info.uDimensionType(i).uHeight(t).iLength(16) = 330
                Info.uDimensionType(i).uHeight(t).iLength(17) = 350
                Info.uDimensionType(i).uHeight(t).iLength(18) = 370
                Info.uDimensionType(i).uHeight(t).iLength(19) = 390
                Info.uDimensionType(i).uHeight(t).iLength(20) = 410
                Info.uDimensionType(i).uHeight(t).iLength(21) = 430
                Info.uDimensionType(i).uHeight(t).iLength(22) = 450
                Info.uDimensionType(i).uHeight(t).iLength(23) = 470
                Info.uDimensionType(i).uHeight(t).iLength(24) = 490
            Next
        Next

        Info.uDimensionType(2).sType = "26"
        Info.uDimensionType(3).sType = "34"
        Info.uDimensionType(4).sType = "42"

        ' Types "26", "34" and "42" share one loop because their height and length grids are
        ' identical.
        For i As Integer = 2 To 4
            Info.uDimensionType(i).uHeight = New csRendario.HeightAndLenght(3) {}
            Info.uDimensionType(i).uHeight(0).iHeight = 09
            Info.uDimensionType(i).uHeight(1).iHeight = 11
            Info.uDimensionType(i).uHeight(2).iHeight = 14
            Info.uDimensionType(i).uHeight(3).iHeight = 19
            For t As Integer = 0 To 3
                Info.uDimensionType(i).uHeight(t).iLength = New Integer(24) {}
                Info.uDimensionType(i).uHeight(t).iLength(00) = 070
                Info.uDimensionType(i).uHeight(t).iLength(01) = 080
                Info.uDimensionType(i).uHeight(t).iLength(02) = 090
                Info.uDimensionType(i).uHeight(t).iLength(03) = 100
                Info.uDimensionType(i).uHeight(t).iLength(04) = 110
                Info.uDimensionType(i).uHeight(t).iLength(05) = 120
                Info.uDimensionType(i).uHeight(t).iLength(06) = 130
                Info.uDimensionType(i).uHeight(t).iLength(07) = 150
                Info.uDimensionType(i).uHeight(t).iLength(08) = 170
                Info.uDimensionType(i).uHeight(t).iLength(09) = 190
                Info.uDimensionType(i).uHeight(t).iLength(10) = 210
                Info.uDimensionType(i).uHeight(t).iLength(11) = 230
                Info.uDimensionType(i).uHeight(t).iLength(12) = 250
                Info.uDimensionType(i).uHeight(t).iLength(13) = 270
                Info.uDimensionType(i).uHeight(t).iLength(14) = 290
                Info.uDimensionType(i).uHeight(t).iLength(15) = 310
                Info.uDimensionType(i).uHeight(t).iLength(16) = 330
                Info.uDimensionType(i).uHeight(t).iLength(17) = 350
                Info.uDimensionType(i).uHeight(t).iLength(18) = 370
                Info.uDimensionType(i).uHeight(t).iLength(19) = 390
                Info.uDimensionType(i).uHeight(t).iLength(20) = 410
                Info.uDimensionType(i).uHeight(t).iLength(21) = 430
                Info.uDimensionType(i).uHeight(t).iLength(22) = 450
                Info.uDimensionType(i).uHeight(t).iLength(23) = 470
                Info.uDimensionType(i).uHeight(t).iLength(24) = 490
            Next
        Next

        ' Group and discount are copied unchanged into every successful Calculate_All result.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Code layout: prefix, "CL0" or "CZ0", ".", formatted height, formatted length, type, then
    ''' grille and frame segments, optional corner, optional "/NS". Example: prefix "MI", grille
    ''' DNA, frame FNA, no color, no corner gives MICL0.&lt;h&gt;&lt;l&gt;&lt;type&gt;/DNA. The
    ''' frame is omitted because FNA is DNA's standard frame. With frame FBL instead, the tail
    ''' becomes /FBL/DNA.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String

        Dim sCode As String = Info.sPrefix

        ' Any frame other than ZFR, including the L_NO "no frame" value, yields "CL0". ZFR is
        ' encoded only here, which is why later branches never append "/ZFR".
        If uIn.sFrame <> "ZFR" Then
            sCode &= "CL0"
        Else
            sCode &= "CZ0"
        End If

        sCode &= "." & VB.Format(uIn.iHeight, RENDARIO_000)
        sCode &= VB.Format(uIn.iLength, RENDARIO_000)

        sCode &= uIn.sType

        ' Without a grille the tail is the frame (FNC prefixed by its color) or "/000" when there
        ' is no frame either.
        If uIn.sGrille = L_NO Then
            If uIn.sFrame <> L_NO Then
                If uIn.sFrame = "FNC" Then
                    sCode &= "." & uIn.sFrameColor
                End If
                sCode &= "/" & uIn.sFrame
            Else
                sCode &= "/000"
            End If
        Else
            ' VB string comparison treats Nothing and "" as equal, so an empty grille color counts
            ' as no color.
            If uIn.sGrilleColor <> Nothing Then
                If uIn.sFrame = "FNC" Then
                    ' FNC in the grille's color collapses to one color and the grille alone. A
                    ' different frame color writes both the frame and grille segments, each with
                    ' its own color.
                    If uIn.sFrameColor = uIn.sGrilleColor Then
                        sCode &= "." & uIn.sGrilleColor
                        sCode &= "/" & uIn.sGrille
                    Else
                        sCode &= "." & uIn.sFrameColor
                        sCode &= "/" & uIn.sFrame
                        sCode &= "/" & uIn.sGrille
                        sCode &= "." & uIn.sGrilleColor
                    End If
                Else
                    sCode &= "." & uIn.sGrilleColor
                    ' A non-FNC frame appears only when it differs from the grille's standard
                    ' frame and is not ZFR, which the head already encodes.
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame AndAlso uIn.sFrame <> "ZFR" Then sCode &= "/" & uIn.sFrame
                    sCode &= "/" & uIn.sGrille
                End If
            Else
                If uIn.sFrame = "FNC" Then
                    sCode &= "." & uIn.sFrameColor
                    sCode &= "/" & uIn.sFrame
                    sCode &= "/" & uIn.sGrille
                Else
                    ' Same frame rule as the colored branch, just without a color segment; both
                    ' paths end with the grille.
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame AndAlso uIn.sFrame <> "ZFR" Then
                        sCode &= "/" & uIn.sFrame
                        sCode &= "/" & uIn.sGrille
                    Else
                        sCode &= "/" & uIn.sGrille
                    End If
                End If
            End If
        End If

        ' The corner string is appended verbatim, so paired corners add two segments, e.g.
        ' "/TW090/TM090". NS always comes last.
        If uIn.sCorner <> L_NO Then sCode &= "/" & uIn.sCorner

        If uIn.bNS Then sCode &= "/NS"

        Return sCode

    End Function

    ''' <summary>
    ''' Same head as Make_Code, but the tail is only the grille, or "/FNA" when there is none.
    ''' Colors, frame choice (apart from ZFR), corner and NS are ignored, so all these variants
    ''' share one base price row. Calculate_All calls it while uIn.iLength holds the table length.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String

        Dim sCode As String = Info.sPrefix

        If uIn.sFrame <> "ZFR" Then
            sCode &= "CL0"
        Else
            sCode &= "CZ0"
        End If

        sCode &= "." & VB.Format(uIn.iHeight, RENDARIO_000)
        sCode &= VB.Format(uIn.iLength, RENDARIO_000)

        sCode &= uIn.sType

        If uIn.sGrille = L_NO Then
            sCode &= "/FNA"
        Else
            sCode &= "/" & uIn.sGrille
        End If

        Return sCode

    End Function

    ''' <summary>
    ''' Returns False when the length is out of range, a grille has no frame, a price row is
    ''' missing, RSS is combined with a corner, or a sub-calculation fails. uOut.sCode and part of
    ''' uOut.sDesc are already filled by then.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc &= "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc &= "Наименование: " & Me.Info.sName & vbNewLine
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc &= "Высота прибора: " & CStr(uIn.iHeight) & vbNewLine

        ' The standard flag is kept for the whole run: it later adds the non-standard-length
        ' surcharge and marks the output name.
        Dim bStandart As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        Dim iTempLength, iTempNewLength As Integer
        iTempLength = uIn.iLength

        If Not bStandart Then

            ' Only non-standard lengths within the table's 70 to 490 range are mapped to a table
            ' length; anything outside fails before any price is looked up.
            If iTempLength >= 70 AndAlso iTempLength <= 490 Then
                iTempNewLength = Find_Max_Closer_Length(uIn.iHeight, iTempLength)
            Else
                Return False
            End If

            uOut.sDesc &= "Длина прибора: " & CStr(uIn.iLength) & ", нестандартная" & vbNewLine
            uOut.sDesc &= "Длина прибора, используемая для вычислений: " & CStr(iTempNewLength) & vbNewLine
            ' The table length is swapped in temporarily so Make_Search_Code produces a key that
            ' exists in the price rows.
            uIn.iLength = iTempNewLength

        Else
            uOut.sDesc &= "Длина прибора: " & CStr(uIn.iLength) & ", стандартная" & vbNewLine
        End If

        If uIn.bNS Then uOut.sDesc &= "Теплообменник: нестандартный, проходной" & vbNewLine

        uOut.sDesc &= "Рамка: "
        If uIn.sFrame <> Nothing AndAlso uIn.sFrame <> L_NO Then
            uOut.sDesc &= uIn.sFrame & ", "
            ' With no grille, StandartFrameForGrille returns L_NO, which never equals a real frame
            ' here, so every frame without a grille is reported as non-standard.
            If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
                uOut.sDesc &= "стандартная"
            Else
                uOut.sDesc &= "нестандартная"
            End If
            If uIn.sFrame <> "ZFR" Then
                uOut.sDesc &= ", L-образная"
            Else
                uOut.sDesc &= ", Z-образная"
            End If
        Else
            uOut.sDesc &= "отсутствует"
        End If
        uOut.sDesc &= vbNewLine

        If uIn.sFrameColor <> Nothing Then uOut.sDesc &= "Цвет рамки: " & uIn.sFrameColor & vbNewLine

        uOut.sDesc &= "Тип решетки: "
        If uIn.sGrille <> Nothing AndAlso uIn.sGrille <> L_NO Then
            uOut.sDesc &= uIn.sGrille
        Else
            uOut.sDesc &= "отсутствует"
        End If
        uOut.sDesc &= vbNewLine

        If uIn.sGrilleColor <> Nothing Then uOut.sDesc &= "Цвет решетки: " & uIn.sGrilleColor & vbNewLine

        uOut.sDesc &= "Угловое исполнение: " & uIn.sCorner & vbNewLine

        ' A grille without a frame is rejected only after the description has been written, so a
        ' failed call still leaves that text in uOut.sDesc.
        If uIn.sFrame = L_NO AndAlso uIn.sGrille <> L_NO Then
            Return False
        End If

        uOut.sDesc &= CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        ' The caller's original length is restored here, after the search code was built from the
        ' table length. The frame deduction below therefore uses the real length: a 175 cm unit
        ' priced from a 190 cm entry loses 1.75 frame units, not 1.9.
        uIn.iLength = iTempLength

        Dim uDBCode As New DBFields
        Dim sFunction, sFunctionCode As String
        Dim dPr1, dPr2, dPr3 As Double
        Dim iNumber, iDivider As Integer

        ' A row whose name compares equal to Nothing (including "") counts as not found and aborts
        ' the whole calculation.
        uDBCode = FindAccessDBCode(uOut.sBaseCode)

        If uDBCode.sName = Nothing Then Return False

        uOut.sBaseName = uDBCode.sName
        uOut.dBasePrice = uDBCode.dPrice
        uOut.dPrice = uDBCode.dFullPrice
        uOut.dBasePower = uDBCode.dPower
        uOut.dNValue = uDBCode.dNValue
        uOut.dWeight = uDBCode.dWeight

        uOut.sDesc &= CALC_SOURCE_PRICE & Format(uDBCode.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        ' Numbering of the steps printed after the source price line starts at 2 and increments
        ' with each surcharge that is applied.
        iNumber = 2

        If Not bStandart Then
            ' A fixed row is added to both the base and the full price for non-standard lengths,
            ' once, regardless of how far the length was from the table.
            uDBCode = FindAccessDBCode("76960.003")
            If uDBCode.sName = Nothing Then Return False
            uOut.dBasePrice += uDBCode.dPrice
            uOut.dPrice += uDBCode.dFullPrice
            uOut.sDesc &= iNumber & ") Доплата за нестандартную длину прибора (код 76960.003): " & Format(uDBCode.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
            iNumber += 1
        End If

        ' For NS, the type is remapped temporarily for Calculate_NS: 14 to 05, 18/26/34 to 10, 42
        ' to 20. It must be restored before the corner key below uses sType. If Calculate_NS
        ' fails, the function returns before the restore.
        If uIn.bNS Then
            sFunctionCode = uIn.sType
            Select Case uIn.sType
                Case "14"
                    uIn.sType = "05"
                Case "18", "26", "34"
                    uIn.sType = "10"
                Case "42"
                    uIn.sType = "20"
            End Select
            If Not Calculate_NS(uIn, uOut, iNumber) Then Return False
            uIn.sType = sFunctionCode
            sFunction = "JHL.MICA/NS"
            If Not Calculate_Surcharge(sFunction, uOut, iNumber) Then Return False
        End If

        ' RSS cannot be combined with any corner.
        If uIn.sCorner <> L_NO AndAlso uIn.sGrille = "RSS" Then Return False

        If uIn.sCorner <> L_NO AndAlso uIn.sFrame <> L_NO Then

            ' A frame with no grille borrows a matching grille so the corner key can be grouped.
            ' ZFR has no entry, so the grille stays L_NO and falls into the "76970." group.
            If uIn.sGrille = L_NO Then
                Select Case uIn.sFrame
                    Case "FNA" : uIn.sGrille = "SNA"
                    Case "FBL" : uIn.sGrille = "SBL"
                    Case "FNC" : uIn.sGrille = "SNC"
                    Case "FBR" : uIn.sGrille = "DBR"
                    Case "FDB" : uIn.sGrille = "DDB"
                End Select
            End If

            ' The grille decides which of the two corner price groups the key belongs to.
            Select Case uIn.sGrille
                Case "DNA", "DBL", "DDB", "DBR", _
                        "SNA", "SBL", "SDB", "SBR", _
                        "DNC", "SNC", "PNC", "ANA"
                    sFunctionCode = "76960."
                Case Else
                    sFunctionCode = "76970."
            End Select

            ' Key = group prefix + formatted height + type + last three characters of the corner.
            ' Type "26" with corner "TW090/TM135" ends the key in "26135".
            sFunctionCode &= VB.Format(uIn.iHeight, RENDARIO_000)
            sFunctionCode &= uIn.sType
            sFunctionCode &= Right(uIn.sCorner, 3)

            ' The four single corners pay half the row price: a row of 80 adds 40. Paired corners
            ' pay the full row.
            Select Case uIn.sCorner
                Case "M090", "W090", "M135", "W135"
                    iDivider = 2
                Case Else
                    iDivider = 1
            End Select

            uDBCode = FindAccessDBCode(sFunctionCode)
            If uDBCode.sName = Nothing Then Return False
            uDBCode.dPrice = uDBCode.dPrice / iDivider
            uDBCode.dFullPrice = uDBCode.dFullPrice / iDivider
            uOut.dBasePrice += uDBCode.dPrice
            uOut.dPrice += uDBCode.dFullPrice

            uOut.sDesc &= iNumber & ") Доплата за угловое исполнение (" & sFunctionCode & "): " & Format(uDBCode.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
            iNumber += 1

        ElseIf uIn.sCorner <> L_NO AndAlso uIn.sFrame = L_NO Then

            ' Without a frame, the corner is charged through a fixed surcharge name chosen only by
            ' single versus double corner.
            Select Case uIn.sCorner
                Case "M090", "W090", "M135", "W135"
                    sFunction = "JHL.MICA_EMPTY_SINGLE_CORNER"
                Case Else
                    sFunction = "JHL.MICA_EMPTY_DOUBLE_CORNER"
            End Select
            If Not Calculate_Surcharge(sFunction, uOut, iNumber) Then Return False

        End If

        ' With no frame, the frame's price and weight are removed in proportion to the real
        ' length. A row price of 30 and a length of 150 subtract 45.
        If uIn.sFrame = L_NO Then

            'Стоимость рамки при отсутствии в нормальном прайсе берется на 100 см
            sFunctionCode = "FRML0." & uIn.sType & ".0" & "FNA"
            ' Any comma in the key is turned into a dot so the key matches the stored row codes.
            sFunctionCode = sFunctionCode.Replace(",", ".")
            uDBCode = FindAccessDBCode(sFunctionCode)
            If uDBCode.sName = Nothing Then Return False
            dPr1 = uDBCode.dPrice * uIn.iLength / 100
            dPr2 = uDBCode.dFullPrice * uIn.iLength / 100
            dPr3 = uDBCode.dWeight * uIn.iLength / 100
            uOut.dBasePrice -= dPr1
            uOut.dPrice -= dPr2
            uOut.dWeight -= dPr3
            uOut.sDesc &= iNumber & ") Минус стоимость рамки (" & sFunctionCode & ") x " & VB.Replace(CStr(uIn.iLength), ",", ".") & " см: " & Format(dPr2, "-0.00") & " €." & vbNewLine
            iNumber += 1

        End If

        ' Only the full price is rounded, to one decimal and away from zero (12.25 becomes 12.3);
        ' dBasePrice stays unrounded.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc &= iNumber & ") Округление до десятых." & vbNewLine

        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The name is marked non-standard when the length is non-standard or the NS option is set.
        If bStandart And Not uIn.bNS Then uOut.sName = Info.sFullName Else uOut.sName = Info.sFullName & " (нестандартный)"
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

    ''' <summary>
    ''' The argument is only read, never assigned. ZFR is never returned, so a Z-frame is always
    ''' described as non-standard, and it affects Make_Code only when it differs from this result.
    ''' Unknown grilles, including L_NO, map to L_NO.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
            "RNA", "DNA", "SNA", "RSS", "PNC", "ANA"
                Return "FNA"
            Case "RBL", "DBL", "SBL", "SDB"
                Return "FBL"
            Case "DNC", "SNC"
                Return "FNC"
            Case "RBR", "SBR", "DBR"
                Return "FBR"
            Case "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RDB", "DDB"
                Return "FDB"
            Case Else
                Return L_NO
        End Select
    End Function

End Class
