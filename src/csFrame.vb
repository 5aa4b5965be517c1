''' <summary>
''' Prices Rendario frames, optionally combined with a grille, on top of the shared csRendario base.
''' Initialize fills Info with the allowed grilles, frame finishes and widths, and must run first,
''' because Make_Code and Make_Search_Code read Info.sPrefix. Calculate_All gets the code from
''' Make_Code and looks up the frame's stored row by the search code. It scales that row by length
''' and, when a grille is chosen, looks up a matching grille row and adds its scaled price.
''' StandartFrameForGrille tells Make_Code whether the chosen frame is the grille's default, which
''' decides how much the kit code must spell out.
''' </summary>
Public Class csFrame
    Inherits csRendario

    ''' <summary>
    ''' Marker for "no grille". It is list entry 0, it is the value Make_Code and Calculate_All test
    ''' to skip the grille part, and StandartFrameForGrille returns it for any unlisted grille.
    ''' </summary>
    Const L_NO As String = "Нет"

    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        '-------- Наименование продукции -----------------------------
        Info.sName = "L-Frame"
        Info.sFullName = "Рамка Rendario"
        Info.sPrefix = "FRML0."
        Info.bPossibleDifferentLength = True ' Длина прибора может быть любой
        '-------- Решетки меньше рамок -------------------------------
        '-------- Прописываются отдельно цвета для рамок и решеток --- 
        '-------- Здесь, также могут быть вставлены "переходники" ----
        '-------- Заполняем существующие типы решеток ---------------- 
        ReDim Info.sGrille(29)
        ' Entry 0 lets the user order a frame without a grille. The color lines below address
        ' grilles by index, so inserting or reordering entries means moving those indices too.
        Info.sGrille(0).sGrille = L_NO
        '-------- Для рамок не все решетки, только из-за DMN - разные
        Info.sGrille(1).sGrille = "DMN"
        Info.sGrille(2).sGrille = "DON"
        Info.sGrille(3).sGrille = "DBN"

        Info.sGrille(4).sGrille = "DMV"
        Info.sGrille(5).sGrille = "DOV"
        Info.sGrille(6).sGrille = "DBV"

        Info.sGrille(7).sGrille = "RMN"
        Info.sGrille(8).sGrille = "RMV"
        Info.sGrille(9).sGrille = "RON"
        Info.sGrille(10).sGrille = "RBN"
        Info.sGrille(11).sGrille = "ROV"
        Info.sGrille(12).sGrille = "RBV"

        Info.sGrille(13).sGrille = "RNA"
        Info.sGrille(14).sGrille = "RBL"
        Info.sGrille(15).sGrille = "RDB"
        Info.sGrille(16).sGrille = "RBR"

        Info.sGrille(17).sGrille = "DNA"
        Info.sGrille(18).sGrille = "DBL"
        Info.sGrille(19).sGrille = "DDB"
        Info.sGrille(20).sGrille = "DBR"

        Info.sGrille(21).sGrille = "SNA"
        Info.sGrille(22).sGrille = "SBL"
        Info.sGrille(23).sGrille = "SDB"
        Info.sGrille(24).sGrille = "SBR"

        Info.sGrille(25).sGrille = "DNC"
        Info.sGrille(26).sGrille = "SNC"
        Info.sGrille(27).sGrille = "RSS"
        Info.sGrille(28).sGrille = "PNC"
        Info.sGrille(29).sGrille = "ANA"

        ' Only DNC, SNC and PNC get color lists, and these are the three grilles for which
        ' Make_Code appends a grille color.
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(26).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(28).sColors = New String() {"026", "028"}

        '--------------- Заполняем существующие цвета рамок ----------------
        ReDim Info.sFrames(4)
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        ' FNC reuses DNC's color array, so an FNC frame offers the same colors as DNC and SNC
        ' grilles. It is also the only frame whose color Make_Code writes.
        Info.sFrames(2).sColors = Info.sGrille(25).sColors
        Info.sFrames(3).sFrame = "FDB"
        Info.sFrames(4).sFrame = "FBR"

        '--------------- Заполняем существующие типы рамок -----------------
        ReDim Info.uDimensionType(10)
        '--------------- Прибора можно выбирать любой шириной До -----------
        Info.uDimensionType(0).sType = "14"
        Info.uDimensionType(1).sType = "18"
        Info.uDimensionType(2).sType = "26"
        Info.uDimensionType(3).sType = "30"
        Info.uDimensionType(4).sType = "34"
        Info.uDimensionType(5).sType = "38"
        Info.uDimensionType(6).sType = "42"
        Info.uDimensionType(7).sType = "46"
        Info.uDimensionType(8).sType = "50"
        Info.uDimensionType(9).sType = "54"
        Info.uDimensionType(10).sType = "58"
        For i As Integer = 0 To 10
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 0
            Info.uDimensionType(i).uHeight(0).iLength = New Integer() {100, 200, 300, 400}
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' A frame alone gets an FRML0 code: width "26", frame "FNA" and length 150 give
    ''' FRML0.26.0FNA150.0. The final Replace turns a comma that Format may emit under some cultures
    ''' into a dot.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Dim s As String

        s = Info.sPrefix
        '--------------- Формируем сам код рамки ---------------------------
        s = s & uIn.sType & ".0" & uIn.sFrame & Format(uIn.iLength, "000.0")
        If uIn.sFrame = "FNC" Then
            s = s & "/" & uIn.sFrameColor '  без L0
        End If

        ' When a grille is chosen, the frame code built above is discarded and a GAFL0 kit code is
        ' built instead. For example, grille DMN with frame FNA gives GAFL0.26.0DMN150.0.
        If uIn.sGrille <> L_NO Then
            '--------------- Теперь формируем код решетки --------------------
            s = "GAFL0." & uIn.sType & ".0" & uIn.sGrille & Format(uIn.iLength, "000.0")
            ' A default frame is implied by the grille, so only a grille color may follow. Because
            ' PNC defaults to FNA, the FNC check inside can only be reached for DNC and SNC.
            If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
                If uIn.sGrille = "SNC" Or uIn.sGrille = "DNC" Or uIn.sGrille = "PNC" Then
                    s = s & "/" & uIn.sGrilleColor
                    If uIn.sFrame = "FNC" Then
                        ' The frame color is written only when it differs from the grille color.
                        ' SNC in color A with FNC in color B gives .../A/FNC.B, while equal colors
                        ' give just .../A.
                        If uIn.sFrameColor <> uIn.sGrilleColor Then
                            s = s & "/" & uIn.sFrame & "." & uIn.sFrameColor
                        End If
                    End If
                End If
            Else
                ' A non-default frame is always named after the grille part, e.g. DMN with FBL
                ' gives GAFL0.26.0DMN150.0/FBL. An FNC frame also adds its color after a dot.
                If uIn.sGrille = "SNC" Or uIn.sGrille = "DNC" Or uIn.sGrille = "PNC" Then
                    s = s & "/" & uIn.sGrilleColor
                End If
                s = s & "/" & uIn.sFrame
                If uIn.sFrame = "FNC" Then
                    s = s & "." & uIn.sFrameColor
                End If
            End If
        End If

        Make_Code = Replace(s, ",", ".")
    End Function

    ''' <summary>
    ''' The lookup key holds only width and frame; length and colors are left out because
    ''' Calculate_All scales the stored row by length itself.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Dim s As String
        s = Info.sPrefix & uIn.sType & ".0" & uIn.sFrame
        Make_Search_Code = s
    End Function

    ''' <summary>
    ''' Returns False when the length is outside 20..800 or a price row is missing. By then uOut
    ''' already holds the code and description, so callers must check the result before using
    ''' prices.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim t As modDBs.DBFields
        Dim iLineNumber As Integer
        Dim sGrilleCode As String
        Dim dGrillePrice As Double, dGrilleFullPrice As Double, dGrilleWeight As Double
        Dim dTemp As Double

        uOut.sCode = Make_Code(uIn)
        '-------------- Добавляем исходные параметры ---------------------
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Ширина рамки: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Длина рамки: " & CStr(uIn.iLength) & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип рамки: " & uIn.sFrame & vbNewLine
        If uIn.sFrameColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет рамки: " & uIn.sFrameColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        '--------------- Определяем код для поиска прайса ------------------
        If uIn.iLength < 20 Or uIn.iLength > 800 Then
            Calculate_All = False
            Exit Function
        End If
        uOut.sBaseCode = Make_Search_Code(uIn)
        t = modDBs.FindAccessDBCode(uOut.sBaseCode) ' Ищем рамку
        If t.sName = Nothing Then
            Calculate_All = False
            Exit Function
        End If

        ' Stored values count per 100 cm, so length 150 with a stored full price of 40 gives 60.
        ' Base price and weight scale the same way.
        uOut.dBasePrice = t.dPrice * uIn.iLength / 100
        uOut.dPrice = t.dFullPrice * uIn.iLength / 100
        uOut.dWeight = t.dWeight * uIn.iLength / 100
        iLineNumber = 1

        uOut.sDesc = uOut.sDesc & iLineNumber.ToString & ") Рамка (" & uOut.sBaseCode & ") x " & _
           Replace(CStr(uIn.iLength), ",", ".") & " см: "
        uOut.sDesc = uOut.sDesc & Format(uOut.dPrice, RENDARIO_ROUND) & " €." & vbNewLine
        iLineNumber += 1

        If uIn.sGrille <> L_NO Then
            '-------------- Добавляем решетку если она есть ------------------
            '-------------- Здесь подразумевается, что это отбрасываемая решетка,
            '------------------- иначе её не надо добавлять
            sGrilleCode = "GRIL0."
            ' The grille key uses the frame width minus 1.2, so width "26" gives GRIL0.24.8DMN,
            ' the same form csGrille.Make_Search_Code builds. Replace is needed because
            ' concatenating a Double follows the current culture.
            dTemp = CDbl(uIn.sType) - 1.2
            sGrilleCode = sGrilleCode & dTemp & uIn.sGrille
            sGrilleCode = Replace(sGrilleCode, ",", ".")
            t = modDBs.FindAccessDBCode(sGrilleCode) ' Ищем решетку в прайсе
            If t.sName = Nothing Then
                Calculate_All = False
                Exit Function
            End If

            If uIn.sGrille <> "PNC" Then
                dGrillePrice = t.dPrice * (uIn.iLength - 1.2) / 100
                dGrilleFullPrice = t.dFullPrice * (uIn.iLength - 1.2) / 100
                dGrilleWeight = t.dWeight * (uIn.iLength - 1.2) / 100
            Else
                ' PNC is charged per started 50 cm at half the stored price. Length 150 gives
                ' 148.8 / 50 = 2.976, rounded up to 3, so 1.5 times the stored price; weight still
                ' scales linearly.
                dTemp = (uIn.iLength - 1.2) / 50
                dTemp = Math.Ceiling(dTemp)
                dGrillePrice = dTemp * (t.dPrice / 2)
                dGrilleFullPrice = dTemp * (t.dFullPrice / 2)
                dGrilleWeight = t.dWeight * (uIn.iLength - 1.2) / 100
            End If

            uOut.sDesc = uOut.sDesc & iLineNumber.ToString & ") Решетка (" & sGrilleCode & ") x " & _
                Replace(CStr(uIn.iLength - 1.2), ",", ".") & " см: "
            uOut.sDesc = uOut.sDesc & Format(dGrilleFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
            iLineNumber += 1

            uOut.dBasePrice += dGrillePrice
            uOut.dPrice += dGrilleFullPrice
            uOut.dWeight += dGrilleWeight
        End If

        '-------------- Теперь выполняем округление ---------------------
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLineNumber.ToString & ") Округление до десятых." & vbNewLine

        '-------------- Выводим Итого ------------------------------------
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        uOut.sBaseName = uOut.sBaseCode

        '------------------ Конец подсчета ---------------------------------
        If Left(uOut.sCode, 5) = "GAFL0" Then
            uOut.sName = "Комплект из рамки и решетки Rendario"
        Else
            uOut.sName = Info.sFullName
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Calculate_All = True
    End Function

    ''' <summary>
    ''' Every grille in Initialize's list is covered here. An unknown code therefore falls to Case
    ''' Else, returns L_NO, never matches a frame, and sends Make_Code to the explicit-frame branch.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", "RNA", "DNA", _
            "SNA", "RSS", "PNC", "ANA"
                StandartFrameForGrille = "FNA"
            Case "RBL", "DBL", "SBL", "SDB"
                StandartFrameForGrille = "FBL"
            Case "DNC", "SNC"
                StandartFrameForGrille = "FNC"
            Case "RBR", "SBR", "DBR"
                StandartFrameForGrille = "FBR"
            Case "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RDB", "DDB"
                StandartFrameForGrille = "FDB"
            Case Else
                StandartFrameForGrille = L_NO
        End Select
    End Function

End Class
