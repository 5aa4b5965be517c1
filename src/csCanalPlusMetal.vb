''' <summary>
''' Describes one radiator model and prices a selected configuration of it. Initialize fills Info
''' with the option tables for grilles, frames, connections and body types, and each body type
''' carries its heights, versions and lengths. Initialize has to run before the other methods,
''' because they read the prefix and names from Info. Make_Code turns a selection into an article
''' code. Calculate_All first rejects invalid selections and then calls Make_Code. It then looks up
''' each component under a composed database code through FindAccessDBCode, adds price, full price
''' and weight into uOut, and writes a numbered breakdown into uOut.sDesc. StandartFrameForGrille
''' gives each grille its default frame, which both methods use to decide how the frame is coded and
''' described.
''' </summary>
Public Class csCanalPlusMetal
    Inherits csRendario
    ''' <summary>
    ''' L_NO is the "none" value in the grille and frame lists; the methods compare sGrille and
    ''' sFrame against it, and StandartFrameForGrille returns it for unknown grilles.
    ''' </summary>
    Const L_NO = "Нет"

    Public Sub New()

    End Sub

    Public Overrides Sub Initialize()
        ' Both descriptor objects are created anew on each call, so calling Initialize again
        ' discards the earlier tables.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Canal Plus Metal"
        Info.sFullName = "Радиатор Rendario Canal Plus Metal"
        ' This prefix starts every article code from Make_Code and also the code used for the
        ' rating lookup at the end of Calculate_All.
        Info.sPrefix = "CPME0."
        Info.bVersion = True
        Info.bPossibleDifferentLength = True

        ' Thirty entries, indices 0 to 29, the last being the L_NO "no grille" choice; only
        ' entries 24, 25 and 27 get colour lists below.
        ReDim Info.sGrille(29)
        Info.sGrille(0).sGrille = "DMN"
        Info.sGrille(1).sGrille = "DON"
        Info.sGrille(2).sGrille = "DBN"
        Info.sGrille(3).sGrille = "DMV"
        Info.sGrille(4).sGrille = "DOV"
        Info.sGrille(5).sGrille = "DBV"
        Info.sGrille(6).sGrille = "RMN"
        Info.sGrille(7).sGrille = "RMV"
        Info.sGrille(8).sGrille = "RON"
        Info.sGrille(9).sGrille = "RBN"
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
        '
        Info.sGrille(24).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        With Info.sGrille(27)
            ReDim .sColors(1)
            .sColors(0) = "026"
            .sColors(1) = "028"
        End With
        '
        ReDim Info.sFrames(5)
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        Info.sFrames(2).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sFrames(3).sFrame = "FDB"
        Info.sFrames(4).sFrame = "FBR"
        Info.sFrames(5).sFrame = L_NO
        '
        ReDim Info.sConnection(3)
        Info.sConnection(0).iHeight = 36
        Info.sConnection(1).iHeight = 46
        Info.sConnection(2).iHeight = 56
        Info.sConnection(3).iHeight = 66
        Dim u, i As Integer
        For i = 0 To 3
            With Info.sConnection(i)
                ReDim .sConnection(2)
                .sConnection(0) = "Стандартное"
                .sConnection(1) = "30"
                .sConnection(2) = "60"
            End With
        Next
        'Кожуха
        ReDim Info.uDimensionType(7)
        Info.uDimensionType(0).sType = "25"
        Info.uDimensionType(1).sType = "29"
        Info.uDimensionType(2).sType = "33"
        Info.uDimensionType(3).sType = "37"
        Info.uDimensionType(4).sType = "41"
        Info.uDimensionType(5).sType = "45"
        Info.uDimensionType(6).sType = "49"
        Info.uDimensionType(7).sType = "53"
        For u = 0 To 7
            ReDim Info.uDimensionType(u).uHeight(3)
            Info.uDimensionType(u).uHeight(0).iHeight = 36
            Info.uDimensionType(u).uHeight(1).iHeight = 46
            Info.uDimensionType(u).uHeight(2).iHeight = 56
            Info.uDimensionType(u).uHeight(3).iHeight = 66
            For i = 0 To 3
                With Info.uDimensionType(u).uHeight(i)
                    ' Calculate_All branches on these strings: the "R 0.58" start picks the casing
                    ' group, and the final "WM" or "FS" picks the separator count, the bracket
                    ' group and whether feet are added.
                    ReDim .sVersion(3)
                    .sVersion(0) = "R 0.58 WM"
                    .sVersion(1) = "R 0.58 FS"
                    .sVersion(2) = "R 0.12 WM"
                    .sVersion(3) = "R 0.12 FS"
                    ReDim .iLength(11)
                    .iLength(0) = 120
                    .iLength(1) = 130
                    .iLength(2) = 140
                    .iLength(3) = 160
                    .iLength(4) = 180
                    .iLength(5) = 200
                    .iLength(6) = 220
                    .iLength(7) = 240
                    .iLength(8) = 260
                    .iLength(9) = 280
                    .iLength(10) = 300
                    .iLength(11) = 320
                End With
            Next
        Next

        'LOTUS
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
        '
    End Sub

    ''' <summary>
    ''' Appends to the function's own return variable: prefix, formatted height, formatted length
    ''' and type, then a frame/grille segment, a version suffix and a connection suffix; e.g. type
    ''' "33", grille "DMN", frame "FNA", no colour, "R 0.58 FS", connection "30" ends in
    ''' "33/DMN/R0.58/FS/30".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType

        '
        If uIn.sGrille = L_NO And uIn.sFrame = L_NO Then
            Make_Code = Make_Code & "/000"
            '
        ElseIf uIn.sGrille = L_NO Then
            If uIn.sFrame = "FNC" Then
                Make_Code = Make_Code & "." & uIn.sFrameColor
            End If
            Make_Code = Make_Code & "/" & uIn.sFrame
            '
        Else
            ' In VB string comparison Nothing equals the empty string, so an empty grille colour
            ' also takes the colourless branch below.
            If uIn.sGrilleColor <> Nothing Then 'Если есть цвет
                If uIn.sFrame = "FNC" Then
                    '
                    If uIn.sFrameColor = uIn.sGrilleColor Then
                        Make_Code = Make_Code & "." & uIn.sGrilleColor
                        Make_Code = Make_Code & "/" & uIn.sGrille
                        '
                    Else
                        Make_Code = Make_Code & "." & uIn.sFrameColor
                        Make_Code = Make_Code & "/" & uIn.sFrame
                        Make_Code = Make_Code & "/" & uIn.sGrille
                        Make_Code = Make_Code & "." & uIn.sGrilleColor
                    End If
                    '
                Else
                    Make_Code = Make_Code & "." & uIn.sGrilleColor
                    ''
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then
                        Make_Code = Make_Code & "/" & uIn.sFrame
                    End If
                    Make_Code = Make_Code & "/" & uIn.sGrille
                End If
                '
            Else
                ' Without a grille colour an FNC frame is still written with its own colour ahead
                ' of the grille.
                If uIn.sFrame = "FNC" Then
                    Make_Code = Make_Code & "." & uIn.sFrameColor
                    Make_Code = Make_Code & "/" & uIn.sFrame
                    Make_Code = Make_Code & "/" & uIn.sGrille
                Else
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then
                        Make_Code = Make_Code & "/" & uIn.sFrame
                        Make_Code = Make_Code & "/" & uIn.sGrille
                    Else
                        Make_Code = Make_Code & "/" & uIn.sGrille
                    End If
                End If

            End If
        End If
        '
        Select Case uIn.sVersion
            Case "R 0.58 FS"
                Make_Code = Make_Code & "/R0.58/FS"
            Case "R 0.12 WM"
                Make_Code = Make_Code & "/R0.12/WM"
            Case "R 0.12 FS"
                Make_Code = Make_Code & "/R0.12/FS"
        End Select
        '
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            Make_Code = Make_Code & "/" & uIn.sConnection
        End If

    End Function

    ''' <summary>
    ''' Returns True only when every required component record is found. On False, uOut may already
    ''' hold the code, description text and partial sums, because fields are written as the steps
    ''' run.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, _
                                            ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' A grille without a frame is rejected before Make_Code runs; otherwise that method would
        ' write L_NO into the code as a nonstandard frame.
        If uIn.sFrame = L_NO And uIn.sGrille <> L_NO Then Return False
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & vbCrLf
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbCrLf
        uOut.sDesc = uOut.sDesc & "Рамка: "
        If uIn.sFrame = L_NO Then
            uOut.sDesc = uOut.sDesc & "отсутствует"
        Else
            uOut.sDesc = uOut.sDesc & uIn.sFrame
            ' With no grille, StandartFrameForGrille(L_NO) returns L_NO, which never equals a real
            ' frame, and the ElseIf also fails, so a frame alone gets no standard/nonstandard
            ' note.
            If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
                uOut.sDesc = uOut.sDesc & ", стандартная"
            ElseIf uIn.sGrille <> L_NO Then
                uOut.sDesc = uOut.sDesc & ", нестандартная"
            End If
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf
        ' The frame colour is printed whenever it is set, whatever the frame type.
        If uIn.sFrameColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет рамки: " & uIn.sFrameColor & vbCrLf
        End If
        If uIn.sGrille <> L_NO Then
            uOut.sDesc = uOut.sDesc & "Тип решётки: " & uIn.sGrille & vbCrLf
            If uIn.sGrilleColor <> Nothing Then
                uOut.sDesc = uOut.sDesc & "Цвет решётки: " & uIn.sGrilleColor & vbCrLf
            End If
        Else
            uOut.sDesc = uOut.sDesc & "Решётка: отсутствует" & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Подключение: "
        ' The rule is the same as in Make_Code: only "30" and "60" count as pre-assembled
        ' connections.
        Select Case uIn.sConnection
            Case "30", "60"
                uOut.sDesc = uOut.sDesc & uIn.sConnection & " + предварительная сборка"
            Case Else
                uOut.sDesc = uOut.sDesc & "стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_METHOD
        '
        Dim sDBCode As String
        Dim uDBDesc As DBFields
        Dim j As Integer
        Dim dPart As Double
        '
        If uIn.iLength < 120 Or uIn.iLength > 320 Then Return False 'Неверная длинна
        '1) Кожух
        If uIn.sVersion = "R 0.58 WM" Or uIn.sVersion = "R 0.58 FS" Then
            sDBCode = "75020."
        Else
            sDBCode = "75010."
        End If
        sDBCode = sDBCode & uIn.sType & uIn.iHeight
        uDBDesc = FindAccessDBCode(sDBCode)
        ' A record with an empty sName ends the calculation; the same check follows every required
        ' lookup.
        If uDBDesc.sName = Nothing Then Return False
        ' Record values are scaled by length/100, e.g. length 180 multiplies price, full price and
        ' weight by 1.8.
        uDBDesc.dPrice = uDBDesc.dPrice * uIn.iLength / 100
        uDBDesc.dFullPrice = uDBDesc.dFullPrice * uIn.iLength / 100
        uDBDesc.dWeight = uDBDesc.dWeight * uIn.iLength / 100
        ' These are assignments, not additions, so totals left in uOut from an earlier call are
        ' replaced; every later step adds to them.
        uOut.dBasePrice = uDBDesc.dPrice
        uOut.dWeight = uDBDesc.dWeight
        uOut.dPrice = uDBDesc.dFullPrice
        ' j numbers the breakdown lines and is raised only after a step prints, so skipped
        ' optional steps leave no gaps.
        j = 1
        uOut.sDesc = uOut.sDesc & j.ToString & ") Кожух (" & sDBCode & ") x " & uIn.iLength & " см: "
        uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        j = j + 1
        '2) Теплообменник
        sDBCode = "50030.000"
        ' Exchanger length is body length minus 20, rounded down in 10 cm steps up to 120 and 20
        ' cm steps above, e.g. 185 gives 165 and then 160, and 125 gives 105 and then 100; valid
        ' lengths give 100 to 300.
        dPart = uIn.iLength - 20
        If dPart >= 90 And dPart < 100 Then
            dPart = 90
        ElseIf dPart >= 100 And dPart < 110 Then
            dPart = 100
        ElseIf dPart >= 110 And dPart < 120 Then
            dPart = 110
        ElseIf dPart >= 120 And dPart < 140 Then
            dPart = 120
        ElseIf dPart >= 140 And dPart < 160 Then
            dPart = 140
        ElseIf dPart >= 160 And dPart < 180 Then
            dPart = 160
        ElseIf dPart >= 180 And dPart < 200 Then
            dPart = 180
        ElseIf dPart >= 200 And dPart < 220 Then
            dPart = 200
        ElseIf dPart >= 220 And dPart < 240 Then
            dPart = 220
        ElseIf dPart >= 240 And dPart < 260 Then
            dPart = 240
        ElseIf dPart >= 260 And dPart < 280 Then
            dPart = 260
        ElseIf dPart >= 280 And dPart < 300 Then
            dPart = 280
        ElseIf dPart >= 300 And dPart < 320 Then
            dPart = 300
        End If
        ' The code is the group, the formatted exchanger length, then a two-digit suffix chosen
        ' from type and bNS.
        sDBCode = sDBCode & Format(dPart, RENDARIO_000)
        '
        Select Case uIn.sType
            Case "25"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "10"
                Else
                    sDBCode = sDBCode & "10"
                End If
                '
            Case "29", "33", "37"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "15"
                Else
                    sDBCode = sDBCode & "16"
                End If
                '
            Case "41", "45", "49", "53"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "20"
                Else
                    sDBCode = sDBCode & "21"
                End If
                '
        End Select
        '
        uDBDesc = FindAccessDBCode(sDBCode)
        If uDBDesc.sName = Nothing Then Return False
        uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
        uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
        uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
        uOut.sDesc = uOut.sDesc & j.ToString & ") Теплообменник (" & sDBCode & ") x " & dPart & " см: "
        uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        j = j + 1
        '3) Разделительная перегородка
        sDBCode = "55020."
        ' Height selects a fixed three-character segment; a height other than 36, 46, 56 or 66
        ' leaves it out, and the exchanger length follows.
        Select Case uIn.iHeight
            Case 36
                sDBCode = sDBCode & "020"
            Case 46
                sDBCode = sDBCode & "030"
            Case 56
                sDBCode = sDBCode & "040"
            Case 66
                sDBCode = sDBCode & "050"
        End Select
        sDBCode = sDBCode & Format(dPart, RENDARIO_000)
        uDBDesc = FindAccessDBCode(sDBCode)
        If uDBDesc.sName = Nothing Then Return False
        ' WM versions take one separator and every other version takes two, with price, full price
        ' and weight doubled before they are added.
        If Right(uIn.sVersion, 2) = "WM" Then
            uOut.sDesc = uOut.sDesc & j.ToString & ") Разделительная перегородка (" & sDBCode & ") x " & dPart & " см: "
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
        Else
            uOut.sDesc = uOut.sDesc & j.ToString & ") 2 разделительные перегородки (" & sDBCode & ") x " & dPart & " см: "
            uDBDesc.dPrice = uDBDesc.dPrice * 2
            uDBDesc.dFullPrice = uDBDesc.dFullPrice * 2
            uDBDesc.dWeight = uDBDesc.dWeight * 2
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
        End If
        j = j + 1
        ' Printed after the If, so it shows the full price as adjusted by whichever branch ran.
        uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        '4) Кронштейны
        If Right(uIn.sVersion, 2) = "WM" Then
            sDBCode = "51010."
        Else
            sDBCode = "51510."
        End If
        Select Case uIn.iHeight
            Case 36
                sDBCode = sDBCode & "020000"
            Case 46
                sDBCode = sDBCode & "030000"
            Case 56
                sDBCode = sDBCode & "040000"
            Case 66
                sDBCode = sDBCode & "050000"
        End Select
        '
        Select Case uIn.sType
            Case "25"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "10"
                Else
                    sDBCode = sDBCode & "10"
                End If
                '
            Case "29", "33", "37"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "15"
                Else
                    sDBCode = sDBCode & "16"
                End If
                '
            Case "41", "45", "49", "53"
                If Not uIn.bNS Then
                    sDBCode = sDBCode & "20"
                Else
                    sDBCode = sDBCode & "21"
                End If
                '
        End Select
        '
        uDBDesc = FindAccessDBCode(sDBCode)
        If uDBDesc.sName = Nothing Then Return False
        '
        If dPart >= 90 And dPart <= 120 Then
            dPart = 2
        ElseIf dPart >= 140 And dPart <= 220 Then
            dPart = 3
        ElseIf dPart >= 240 And dPart <= 300 Then
            dPart = 4
        End If
        '
        uDBDesc.dPrice = uDBDesc.dPrice * dPart
        uDBDesc.dFullPrice = uDBDesc.dFullPrice * dPart
        uDBDesc.dWeight = uDBDesc.dWeight * dPart
        '
        uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
        uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
        uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
        '
        uOut.sDesc = uOut.sDesc & j.ToString & ") Кронштейны (" & sDBCode & ") x " & dPart & " шт: "
        uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        j = j + 1
        '5) Ножки для теплообменника
        If Right(uIn.sVersion, 2) = "FS" Then
            sDBCode = "52010.000000"
            Select Case uIn.sType
                Case "25"
                    If Not uIn.bNS Then
                        sDBCode = sDBCode & "10"
                    Else
                        sDBCode = sDBCode & "10"
                    End If
                    '
                Case "29", "33", "37"
                    If Not uIn.bNS Then
                        sDBCode = sDBCode & "15"
                    Else
                        sDBCode = sDBCode & "16"
                    End If
                    '
                Case "41", "45", "49", "53"
                    If Not uIn.bNS Then
                        sDBCode = sDBCode & "20"
                    Else
                        sDBCode = sDBCode & "21"
                    End If
                    '
            End Select
            uDBDesc = FindAccessDBCode(sDBCode)
            If uDBDesc.sName = Nothing Then Return False
            If uIn.iLength - 20 >= 90 And uIn.iLength - 20 <= 120 Then
                dPart = 2
            ElseIf uIn.iLength - 20 >= 140 And uIn.iLength - 20 <= 220 Then
                dPart = 3
            ElseIf uIn.iLength - 20 >= 240 And uIn.iLength - 20 <= 300 Then
                dPart = 4
            End If
            '
            uDBDesc.dPrice = uDBDesc.dPrice * dPart
            uDBDesc.dFullPrice = uDBDesc.dFullPrice * dPart
            uDBDesc.dWeight = uDBDesc.dWeight * dPart
            '
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
            '
            uOut.sDesc = uOut.sDesc & j.ToString & ") Ножки для теплообменника (" & sDBCode & ") x " & dPart & " шт: "
            uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            j = j + 1
        End If
        '6) Рамка
        If uIn.sFrame <> L_NO Then
            ' sType + 5 turns the type text into a number, e.g. "25" becomes 30, and Replace
            ' changes a culture decimal comma to a dot; type "25" with "FBL" looks up
            ' "FRML0.30.0FBL", priced by (length + 5)/100.
            sDBCode = "FRML0." & Replace(uIn.sType + 5, ",", ".") & ".0" & uIn.sFrame
            uDBDesc = FindAccessDBCode(sDBCode)
            If uDBDesc.sName = Nothing Then Return False
            uDBDesc.dPrice = uDBDesc.dPrice * (uIn.iLength + 5) / 100
            uDBDesc.dFullPrice = uDBDesc.dFullPrice * (uIn.iLength + 5) / 100
            uDBDesc.dWeight = uDBDesc.dWeight * (uIn.iLength + 5) / 100
            '
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
            '
            uOut.sDesc = uOut.sDesc & j.ToString & ") Рамка (" & sDBCode & ") x " & uIn.iLength + 5 & " см: "
            uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            j = j + 1
        End If
        '7) Решетка
        If uIn.sGrille <> L_NO Then
            ' Type + 3.8 gives e.g. "28.8" for type "25" whatever the culture's separator, so
            ' grille "DMN" looks up "GRIL0.28.8DMN".
            sDBCode = "GRIL0." & Replace(uIn.sType + 3.8, ",", ".") & uIn.sGrille
            uDBDesc = FindAccessDBCode(sDBCode)
            If uDBDesc.sName = Nothing Then Return False

            Dim dRndFull As Double
            dRndFull = uIn.iLength + 3.8
            ' Non-PNC grilles scale by (length + 3.8)/100. PNC is billed per started 50 cm piece
            ' at half the record price, e.g. length 180 gives 183.8/50 = 3.676, so 4 pieces and
            ' twice the price, while weight still scales by length.
            If uIn.sGrille <> "PNC" Then
                uDBDesc.dPrice = uDBDesc.dPrice * dRndFull / 100
                uDBDesc.dFullPrice = uDBDesc.dFullPrice * dRndFull / 100
                uDBDesc.dWeight = uDBDesc.dWeight * dRndFull / 100
            Else
                dPart = dRndFull / 50
                dPart = Math.Ceiling(dPart)
                uDBDesc.dPrice = dPart * (uDBDesc.dPrice / 2)
                uDBDesc.dFullPrice = dPart * (uDBDesc.dFullPrice / 2)
                uDBDesc.dWeight = uDBDesc.dWeight * dRndFull / 100
            End If
            '
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
            '
            uOut.sDesc = uOut.sDesc & j.ToString & ") Решетка (" & sDBCode & ") x " & Replace(uIn.iLength + 3.8, ",", ".") & " см: "
            uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            j = j + 1
        End If
        'Доплата за сборку с комплектом подключения
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            sDBCode = "75110.01"
            uDBDesc = FindAccessDBCode(sDBCode)
            If uDBDesc.sName = Nothing Then Return False
            uOut.dBasePrice = uOut.dBasePrice + uDBDesc.dPrice
            uOut.dPrice = uOut.dPrice + uDBDesc.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBDesc.dWeight
            uOut.sDesc = uOut.sDesc & j.ToString & ") Доплата за сборку с комплектом подключения (" & sDBCode & "): "
            uOut.sDesc = uOut.sDesc & Format(uDBDesc.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            j = j + 1
        End If
        '
        '
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & j.ToString & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        'LOTUS
        uOut.sBaseCode = "cм. информацию о расчете цены"
        uOut.sBaseName = uOut.sBaseCode
        uOut.sName = Info.sFullName & " " & uIn.sVersion
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        '
        sDBCode = Info.sPrefix
        sDBCode = sDBCode & Format(uIn.iHeight, RENDARIO_000)
        sDBCode = sDBCode & Format(uIn.iLength, RENDARIO_000)
        sDBCode = sDBCode & uIn.sType
        '
        If uIn.sGrille = L_NO Then
            sDBCode = sDBCode & "/FNA"
        Else
            sDBCode = sDBCode & "/" & uIn.sGrille
        End If
        '
        '
        uDBDesc = FindAccessDBCode(sDBCode)
        ' When no record matches, dNValue and dBasePower keep whatever uOut held and the method
        ' still returns True.
        If uDBDesc.sName <> Nothing Then
            '
            uOut.dNValue = uDBDesc.dNValue
            uOut.dBasePower = uDBDesc.dPower
        End If
        '
        Return True
    End Function

    ''' <summary>
    ''' Maps each grille code to its standard frame and returns L_NO for anything else, including
    ''' L_NO itself. Make_Code uses it to leave a standard frame out of the code, and Calculate_All
    ''' uses it to label the frame. sGrille is only read despite being ByRef.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
                "RNA", "DNA", "SNA", "RSS", "PNC", "ANA"    'MЕ-FNA
                StandartFrameForGrille = "FNA"
                '
            Case "RBL", "DBL", "SBL", "SDB"    'FBL-MD
                StandartFrameForGrille = "FBL"
            Case "DNC", "SNC" 'FNC
                StandartFrameForGrille = "FNC"
            Case "RBR", "SBR", "DBR"  'FBR-MD
                StandartFrameForGrille = "FBR"
            Case "RMN", "RMV", "RON", "RBN", "ROV", _
                "RBV", "RDB", "DDB"   'FDB-MB
                StandartFrameForGrille = "FDB"
            Case Else
                StandartFrameForGrille = L_NO

        End Select

    End Function

End Class
