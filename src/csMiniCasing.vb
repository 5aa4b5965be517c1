' Describes the Mini casing, priced by type, height, length and colour, which may be ordered at
' lengths off the catalogue grid. Initialize builds that grid and the standard colour list.
' Make_Code builds the full article code including the colour. Make_Search_Code builds the same
' code without the colour, and that is the key used to find the database record. Calculate_All
' ties these together: for the lookup only, it maps an off-grid length onto a catalogue length,
' then reads the record, calls Calculate_20x_30x and rounds the result.
Option Strict Off
Option Explicit On

Public Class csMiniCasing
    Inherits csRendario

    Public Overrides Sub Initialize()

        Info = New csRendario.PRODUCT_DESC()
        LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Mini Casing"
        Info.sFullName = "Кожух для радиаторов Rendario Mini"
        Info.sPrefix = "CMIN"

        ' Calculate_All accepts off-grid lengths, but only within 60–300.
        Info.bPossibleDifferentLength = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' Colours in this list get flag "0" in both codes and are logged as standard; every other
        ' colour gets "1".
        Info.sStandartColors = New String() {"001", "133"}

        ReDim Info.uDimensionType(10)

        Info.uDimensionType(0).sType = "09" '9, 14,  19
        Info.uDimensionType(1).sType = "14" '9, 14,  19
        Info.uDimensionType(2).sType = "19" '9
        Info.uDimensionType(3).sType = "05" '9, 14,  19
        Info.uDimensionType(4).sType = "10" '9, 14,  19
        Info.uDimensionType(5).sType = "15" '9
        Info.uDimensionType(6).sType = "20" '9
        Info.uDimensionType(7).sType = "06" '9, 14,  19
        Info.uDimensionType(8).sType = "11" '9, 14,  19
        Info.uDimensionType(9).sType = "16" '9
        Info.uDimensionType(10).sType = "21" '9

        Dim i, j As Integer

        ' Types at indices 0–2 get height 8, types 3–6 get 13, and types 7–10 get both 23 and 28.
        ' Every height shares the same 16 lengths, from 60 to 300.
        For i = 0 To 2
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 8
            j = 0
            ReDim Info.uDimensionType(i).uHeight(0).iLength(15)
            Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next i

        ' j still holds 0 from the previous loop, so uHeight(j) here addresses the single height
        ' entry just created.
        For i = 3 To 6
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 13 '9, 14,  19
            ReDim Info.uDimensionType(i).uHeight(0).iLength(15)
            Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next i

        ' UBound is 10 here, so this loop covers the last four types; the inner loop fills both of
        ' their height entries.
        For i = 7 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(1)
            Info.uDimensionType(i).uHeight(0).iHeight = 23 '9
            Info.uDimensionType(i).uHeight(1).iHeight = 28 '9

            For j = 0 To 1
                ReDim Info.uDimensionType(i).uHeight(j).iLength(15)
                Info.uDimensionType(i).uHeight(j).iLength(0) = 60
                Info.uDimensionType(i).uHeight(j).iLength(1) = 70
                Info.uDimensionType(i).uHeight(j).iLength(2) = 80
                Info.uDimensionType(i).uHeight(j).iLength(3) = 90
                Info.uDimensionType(i).uHeight(j).iLength(4) = 100
                Info.uDimensionType(i).uHeight(j).iLength(5) = 110
                Info.uDimensionType(i).uHeight(j).iLength(6) = 120
                Info.uDimensionType(i).uHeight(j).iLength(7) = 140
                Info.uDimensionType(i).uHeight(j).iLength(8) = 160
                Info.uDimensionType(i).uHeight(j).iLength(9) = 180
                Info.uDimensionType(i).uHeight(j).iLength(10) = 200
                Info.uDimensionType(i).uHeight(j).iLength(11) = 220
                Info.uDimensionType(i).uHeight(j).iLength(12) = 240
                Info.uDimensionType(i).uHeight(j).iLength(13) = 260
                Info.uDimensionType(i).uHeight(j).iLength(14) = 280
                Info.uDimensionType(i).uHeight(j).iLength(15) = 300
            Next j
        Next i

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Layout is prefix, colour flag, ".", height, length, type, ".", colour. For colour "133",
    ''' height 13, length 140 and type "10", it is "CMIN0." followed by the formatted 13 and 140,
    ''' then "10" and ".133".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Code = Info.sPrefix

        'Добавляем цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Code = Make_Code & "0"
        Else
            Make_Code = Make_Code & "1"
        End If

        'Добавляем высоту
        Make_Code = Make_Code & "." & Format(uIn.iHeight, RENDARIO_000)

        'Добавляем длину (прибора)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)

        Make_Code = Make_Code & uIn.sType

        Make_Code = Make_Code & "." & uIn.sColor

    End Function

    ''' <summary>
    ''' Same as Make_Code without the trailing colour, so all colours sharing a flag resolve to one
    ''' database record. Calculate_All uses this as the lookup key.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Search_Code = Info.sPrefix

        'Добавляем цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Search_Code = Make_Search_Code & "0"
        Else
            Make_Search_Code = Make_Search_Code & "1"
        End If

        'Добавляем высоту
        Make_Search_Code = Make_Search_Code & "." & Format(uIn.iHeight, RENDARIO_000)

        'Добавляем длину (прибора)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)

        Make_Search_Code = Make_Search_Code & uIn.sType

    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        ' sBaseCode is first built from the requested length and is rebuilt below if that length
        ' is off the grid. sCode is never changed afterwards, so it keeps the requested length.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        Dim bIsDefaultLength As Boolean
        Dim iOldLength, i As Integer

        ' Is_Length_Standart decides from height and length whether the pair is in the catalogue.
        ' Its result also picks the name suffix at the end.
        bIsDefaultLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)

        iOldLength = uIn.iLength

        If bIsDefaultLength = False Then
            ' Only lengths from 60 to 300 can be approximated; any other off-grid length returns
            ' False before any lookup.
            If iOldLength >= 60 AndAlso iOldLength <= 300 Then 'Да, можно приблизительно рассчитать
                ' The first result is raised by one and looked up again, so the second call starts
                ' above the first match. The final i is logged as the calculation length.
                i = Find_Max_Closer_Length(uIn.iHeight, iOldLength)
                i = i + 1 'Ищем превышающий
                i = Find_Max_Closer_Length(uIn.iHeight, i)
            Else
                Return False
            End If
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений (+2 размера): " & i & vbCrLf

            ' The substituted length sits in uIn only long enough to build the search code.
            uIn.iLength = i

            uOut.sBaseCode = Make_Search_Code(uIn)

        Else
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & "стандартный"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        ' Restores the requested length before the lookup, so Calculate_20x_30x below receives the
        ' requested length, not the substituted one.
        uIn.iLength = iOldLength 'Возвращаем старое

        Dim dbf As DBFields 'Нужно, чтобы найти код в базе
        dbf = FindAccessDBCode(uOut.sBaseCode) 'Ищем
        ' A record with no name means nothing was found; False is returned before any price fields
        ' are copied.
        If dbf.sName = Nothing Then Return False

        'Поехали... вычисляем прибор
        uOut.sBaseName = dbf.sName
        uOut.dBasePrice = dbf.dPrice
        uOut.dPrice = dbf.dFullPrice
        uOut.dBasePower = dbf.dPower
        uOut.dNValue = dbf.dNValue
        uOut.dWeight = dbf.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(dbf.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        Dim j As Integer
        ' j numbers the log steps and is passed to Calculate_20x_30x. A False from that call ends
        ' the calculation before rounding.
        j = 2

        '-Шаг 2------------------------------------------------------ 
        If Calculate_20x_30x(uIn, uOut, j) = False Then Return False

        ' Rounds to one decimal with midpoints away from zero; for example, 12.25 becomes 12.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc = uOut.sDesc & j.ToString & ") Округление до десятых." & vbCrLf

        '=== Шаг 4. Вывод общей информации о цене. 
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Off-grid lengths get " (нестандартный)" appended to the name.
        If bIsDefaultLength = True Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True


    End Function


End Class
