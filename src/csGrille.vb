''' <summary>
''' Prices a standalone Rendario grille on the csRendario base. Initialize fills Info with the
''' grille types and eleven widths and must run first, because Make_Code and Make_Search_Code read
''' Info.sPrefix. Calculate_All builds the code and looks up the stored row by width and grille. It
''' then scales that row to the length plus 0.8, rounds the price and writes a step-by-step
''' description into uOut.
''' </summary>
Public Class csGrille
    Inherits csRendario

    '-------------------------------------------------------------------------
    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        '-------- Наименование продукции -----------------------------
        Info.sName = "Grille"
        Info.sFullName = "Решетка Rendario"
        Info.sPrefix = "GRIL0."
        Info.bPossibleDifferentLength = True ' Длина прибора может быть любой
        '-------- Прописываются отдельно цвета для рамок и решеток --- 
        '-------- Здесь, также могут быть вставлены "переходники" ----
        '-------- Заполняем существующие типы решеток ---------------- 
        ReDim Info.sGrille(28)
        ' Unlike csFrame there is no "no grille" entry, so every index here is one lower than in
        ' csFrame's list. The color lines below rely on indices 24, 25 and 27 being DNC, SNC and
        ' PNC.
        Info.sGrille(0).sGrille = "DMN"
        Info.sGrille(1).sGrille = "DON"
        Info.sGrille(2).sGrille = "DBN"
        '--------------------------------------------------------------
        Info.sGrille(3).sGrille = "DMV"
        Info.sGrille(4).sGrille = "DOV"
        Info.sGrille(5).sGrille = "DBV"
        '--------------------------------------------------------------
        Info.sGrille(6).sGrille = "RMN"
        Info.sGrille(7).sGrille = "RMV"
        Info.sGrille(8).sGrille = "RON"
        Info.sGrille(9).sGrille = "RBN"
        Info.sGrille(10).sGrille = "ROV"
        Info.sGrille(11).sGrille = "RBV"
        '--------------------------------------------------------------
        Info.sGrille(12).sGrille = "RNA"
        Info.sGrille(13).sGrille = "RBL"
        Info.sGrille(14).sGrille = "RDB"
        Info.sGrille(15).sGrille = "RBR"
        '--------------------------------------------------------------
        Info.sGrille(16).sGrille = "DNA"
        Info.sGrille(17).sGrille = "DBL"
        Info.sGrille(18).sGrille = "DDB"
        Info.sGrille(19).sGrille = "DBR"
        '--------------------------------------------------------------
        Info.sGrille(20).sGrille = "SNA"
        Info.sGrille(21).sGrille = "SBL"
        Info.sGrille(22).sGrille = "SDB"
        Info.sGrille(23).sGrille = "SBR"
        '--------------------------------------------------------------
        Info.sGrille(24).sGrille = "DNC"
        Info.sGrille(25).sGrille = "SNC"
        Info.sGrille(26).sGrille = "RSS"
        Info.sGrille(27).sGrille = "PNC"
        Info.sGrille(28).sGrille = "ANA"

        Info.sGrille(24).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(27).sColors = New String() {"026", "028"}

        '--------------- Заполняем существующие типы рамок -----------------
        ReDim Info.uDimensionType(10)
        '--------------- Прибора можно выбирать любой шириной До -----------
        Info.uDimensionType(0).sType = "12.8"
        Info.uDimensionType(1).sType = "16.8"
        Info.uDimensionType(2).sType = "24.8"
        Info.uDimensionType(3).sType = "28.8"
        Info.uDimensionType(4).sType = "32.8"
        Info.uDimensionType(5).sType = "36.8"
        Info.uDimensionType(6).sType = "40.8"
        Info.uDimensionType(7).sType = "44.8"
        Info.uDimensionType(8).sType = "48.8"
        Info.uDimensionType(9).sType = "52.8"
        Info.uDimensionType(10).sType = "56.8"
        For i As Integer = 0 To 10
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 0
            Info.uDimensionType(i).uHeight(0).iLength = New Integer() {100, 200, 300, 400}
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub
    '-------------------------------------------------------------------------
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Dim s As String

        s = Info.sPrefix & uIn.sType & uIn.sGrille & Format(uIn.iLength, RENDARIO_000) & ".8"
        '--------------- Более серьезная проверка для SNC и DNC, PNC -------------------------------
        If uIn.sGrille = "SNC" Or uIn.sGrille = "DNC" Or uIn.sGrille = "PNC" Then
            s = s & "/" & uIn.sGrilleColor
        End If
        Make_Code = s
    End Function
    '-------------------------------------------------------------------------
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Dim s As String

        s = Info.sPrefix & uIn.sType & uIn.sGrille
        Make_Search_Code = s
    End Function
    '-------------------------------------------------------------------------
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim t As modDBs.DBFields
        Dim d As Double
        Dim iLineNumber As Integer

        uOut.sCode = Make_Code(uIn)
        '-------------- Добавляем исходные параметры ---------------------
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Ширина решетки: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Длина прибора: " & CStr(uIn.iLength) & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        '--------------- Определяем код для поиска прайса ------------------
        If uIn.iLength < 58 Or uIn.iLength > 798 Then
            Calculate_All = False
            Exit Function
        End If
        uOut.sBaseCode = Make_Search_Code(uIn)
        t = modDBs.FindAccessDBCode(uOut.sBaseCode)
        If t.sName = Nothing Then
            Calculate_All = False
            Exit Function
        End If

        '--------------- У радиаторов другие расчеты... --------------------
        d = uIn.iLength + 0.8
        If uIn.sGrille <> "PNC" Then
            If uIn.iLength <> 100 Then
                t.dPrice = t.dPrice * d / 100
                t.dFullPrice = t.dFullPrice * d / 100
                t.dWeight = t.dWeight * d / 100
            End If
        Else
            '---------------- У рейлинга с шагом 50 сантиметров -----------------
            d = d / 50
            d = Math.Ceiling(d)
            t.dPrice = d * (t.dPrice / 2)
            t.dFullPrice = d * (t.dFullPrice / 2)
            t.dWeight = t.dWeight * (uIn.iLength + 0.8) / 100
        End If

        ' t already holds the scaled values, so uOut takes them as they are rather than
        ' multiplying again.
        uOut.dBasePrice = t.dPrice
        uOut.dPrice = t.dFullPrice
        uOut.dWeight = t.dWeight
        iLineNumber = 1

        uOut.sDesc = uOut.sDesc & iLineNumber.ToString & ") Решетка (" & uOut.sBaseCode & ") x " & _
            uIn.iLength.ToString & ".8 см: "
        uOut.sDesc = uOut.sDesc & Format(t.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
        iLineNumber += 1
        '-------------- Теперь выполняем округление ---------------------
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLineNumber.ToString & ") Округление до десятых." & vbNewLine

        '-------------- Выводим Итого ------------------------------------
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        uOut.sBaseName = uOut.sBaseCode

        '------------------ Конец подсчета ---------------------------------
        uOut.sName = Info.sFullName

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Calculate_All = True
    End Function

End Class
