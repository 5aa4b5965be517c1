''' <summary>
''' Strada model. Colours are given as codes, and only 001 and 133 count as standard. Non-standard
''' lengths and the NS heat exchanger are allowed.
''' </summary>
Public Class csStrada
    Inherits csRendario

    ''' <summary>
    ''' The constructor does no setup, so Info and LotusInfo stay unset until Initialize is called.
    ''' </summary>
    Public Sub New()
    End Sub

    ' Инициализация всех переменных
    Public Overrides Sub Initialize()
        ' Общее
        Info = New PRODUCT_DESC
        ' Initialize builds new Info and LotusInfo objects on every call, so calling it again
        ' resets the whole catalogue instead of adding to it.
        LotusInfo = New LOTUS_DESC

        ' Общее
        Info.sName = "Strada"
        Info.sFullName = "Радиатор Rendario Strada"
        Info.sPrefix = "STRW"
        Info.bPossibleDifferentLength = True
        Info.bPossibleNS = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' Make_Code and Calculate_All test a colour with Array.IndexOf against this array, which
        ' needs an exact, case-sensitive match; any other code counts as non-standard.
        Info.sStandartColors = New String() {"001", "133"}

        ' Высоты и подключения
        ReDim Info.sConnection(4)
        ' There are five height entries, at indices 0 to 4, and each one carries its own list of
        ' connection options.
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 35
        Info.sConnection(2).iHeight = 50
        Info.sConnection(3).iHeight = 65
        Info.sConnection(4).iHeight = 95
        ReDim Info.sConnection(0).sConnection(0)
        ' Height 20 offers no top connections 30 and 60, only the default and 00.
        Info.sConnection(0).sConnection = New String() {"20 или 70", "00"}
        ' The loop starts at index 1, so heights 35 to 95 get all four options and height 20 keeps
        ' the shorter list set above.
        For i As Integer = 1 To UBound(Info.sConnection)
            Info.sConnection(i).sConnection = New String() {"20 или 70", "30", "60", "00"}
        Next

        ' Типы
        ReDim Info.uDimensionType(6)
        ' ReDim 6 gives seven types; the first four are filled here and the last three further
        ' below.
        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10"
        Info.uDimensionType(2).sType = "15"
        Info.uDimensionType(3).sType = "20"

        ' Types 06, 10, 15 and 20 share the same five heights and the same length lists.
        For i As Integer = 0 To 3
            ' высоты
            ReDim Info.uDimensionType(i).uHeight(4)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 35
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            Info.uDimensionType(i).uHeight(3).iHeight = 65
            Info.uDimensionType(i).uHeight(4).iHeight = 95

            ' длины
            For j As Integer = 0 To 3
                ' The 14 lengths from 50 to 280 apply to every height below 95.
                ReDim Info.uDimensionType(i).uHeight(j).iLength(13)
                Info.uDimensionType(i).uHeight(j).iLength(0) = 50
                Info.uDimensionType(i).uHeight(j).iLength(1) = 60
                Info.uDimensionType(i).uHeight(j).iLength(2) = 70
                Info.uDimensionType(i).uHeight(j).iLength(3) = 80
                Info.uDimensionType(i).uHeight(j).iLength(4) = 90
                Info.uDimensionType(i).uHeight(j).iLength(5) = 100
                Info.uDimensionType(i).uHeight(j).iLength(6) = 110
                Info.uDimensionType(i).uHeight(j).iLength(7) = 120
                Info.uDimensionType(i).uHeight(j).iLength(8) = 140
                Info.uDimensionType(i).uHeight(j).iLength(9) = 160
                Info.uDimensionType(i).uHeight(j).iLength(10) = 180
                Info.uDimensionType(i).uHeight(j).iLength(11) = 200
                Info.uDimensionType(i).uHeight(j).iLength(12) = 240
                Info.uDimensionType(i).uHeight(j).iLength(13) = 280
            Next

            ' Исключения
            ReDim Info.uDimensionType(i).uHeight(4).iLength(7)
            ' At height 95 these types have only the eight lengths from 60 to 140, which matches
            ' the 60 to 140 check in Calculate_All.
            Info.uDimensionType(i).uHeight(4).iLength(0) = 60
            Info.uDimensionType(i).uHeight(4).iLength(1) = 70
            Info.uDimensionType(i).uHeight(4).iLength(2) = 80
            Info.uDimensionType(i).uHeight(4).iLength(3) = 90
            Info.uDimensionType(i).uHeight(4).iLength(4) = 100
            Info.uDimensionType(i).uHeight(4).iLength(5) = 110
            Info.uDimensionType(i).uHeight(4).iLength(6) = 120
            Info.uDimensionType(i).uHeight(4).iLength(7) = 140
        Next

        ' Types 11, 16 and 21 have no height 20, so their height table has four entries, not five.
        Info.uDimensionType(4).sType = "11"
        Info.uDimensionType(5).sType = "16"
        Info.uDimensionType(6).sType = "21"

        ' UBound is 6, so this covers types 11, 16 and 21.
        For i As Integer = 4 To UBound(Info.uDimensionType)
            ' высоты
            ReDim Info.uDimensionType(i).uHeight(3)
            ' Here height 95 sits at index 3 rather than 4, so code that walks uHeight must match
            ' on iHeight and not on the index.
            Info.uDimensionType(i).uHeight(0).iHeight = 35
            Info.uDimensionType(i).uHeight(1).iHeight = 50
            Info.uDimensionType(i).uHeight(2).iHeight = 65
            Info.uDimensionType(i).uHeight(3).iHeight = 95

            ' длины
            For j As Integer = 0 To 2
                ' Only indices 0 to 2 (heights 35, 50 and 65) get the full 14 lengths.
                ReDim Info.uDimensionType(i).uHeight(j).iLength(13)
                Info.uDimensionType(i).uHeight(j).iLength(0) = 50
                Info.uDimensionType(i).uHeight(j).iLength(1) = 60
                Info.uDimensionType(i).uHeight(j).iLength(2) = 70
                Info.uDimensionType(i).uHeight(j).iLength(3) = 80
                Info.uDimensionType(i).uHeight(j).iLength(4) = 90
                Info.uDimensionType(i).uHeight(j).iLength(5) = 100
                Info.uDimensionType(i).uHeight(j).iLength(6) = 110
                Info.uDimensionType(i).uHeight(j).iLength(7) = 120
                Info.uDimensionType(i).uHeight(j).iLength(8) = 140
                Info.uDimensionType(i).uHeight(j).iLength(9) = 160
                Info.uDimensionType(i).uHeight(j).iLength(10) = 180
                Info.uDimensionType(i).uHeight(j).iLength(11) = 200
                Info.uDimensionType(i).uHeight(j).iLength(12) = 240
                Info.uDimensionType(i).uHeight(j).iLength(13) = 280
            Next

            ' Исключения
            ReDim Info.uDimensionType(i).uHeight(3).iLength(7)
            ' As for the first four types, height 95 is limited to the eight lengths from 60 to
            ' 140.
            Info.uDimensionType(i).uHeight(3).iLength(0) = 60
            Info.uDimensionType(i).uHeight(3).iLength(1) = 70
            Info.uDimensionType(i).uHeight(3).iLength(2) = 80
            Info.uDimensionType(i).uHeight(3).iLength(3) = 90
            Info.uDimensionType(i).uHeight(3).iLength(4) = 100
            Info.uDimensionType(i).uHeight(3).iLength(5) = 110
            Info.uDimensionType(i).uHeight(3).iLength(6) = 120
            Info.uDimensionType(i).uHeight(3).iLength(7) = 140
        Next

        ' Информация для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        ' Group and discount hold the same text, and Calculate_All copies both into its result.
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ' Создание полного кода
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' The code is built as: prefix, a flag digit (0 for a standard colour, 1 otherwise), ".",
        ' height and length both formatted with RENDARIO_000, type, ".", colour, then "/30", "/60"
        ' or "/00" and "/NS" when they apply. The default connection "20 или 70" adds nothing.
        Dim sCode As String

        ' Префикс
        sCode = Info.sPrefix

        ' Цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then sCode = sCode & "0" Else sCode = sCode & "1"

        ' Высота
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)

        ' Длина
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        ' Тип
        sCode = sCode & uIn.sType

        ' Цвет
        sCode = sCode & "." & uIn.sColor

        ' Подключение
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Or uIn.sConnection = "00" Then sCode = sCode & "/" & uIn.sConnection

        ' Н/с
        If uIn.bNS Then sCode = sCode & "/NS"

        ' The code does not depend on whether the length is standard, so the requested length
        ' always appears in it.
        Return sCode
    End Function

    ' Расчет всего одной функцией
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLength As Boolean
        Dim nNewLength As Integer
        Dim nOldLength As Integer
        Dim nPriceNumber As Integer
        Dim uAccessItem As modDBs.DBFields
        Dim bGetJHLRes As Boolean
        Dim sJHLCode As String
        Dim dSurcharge As Double
        Dim sStringCode As String

        ' Расчет полного кода и запись всех исходных данных
        uOut.sCode = Make_Code(uIn)
        ' sDesc is rebuilt from scratch on each call, and the code is stored before any check, so
        ' a later False return still leaves sCode and part of sDesc filled.
        uOut.sDesc = "Исходные данные..." & vbCrLf

        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbCrLf

        ' Если длина нестандартная то найдем приближенную длину радиатора
        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' The requested length is saved here because uIn.iLength is replaced by the rounded length
        ' for the search code and then put back.
        nOldLength = uIn.iLength
        If Not bStandartLength Then
            ' Lengths outside 50 to 280 cannot be priced. At height 95 the range narrows to 60 to
            ' 140.
            If nOldLength < 50 Or nOldLength > 280 Then Return False
            Select Case uIn.iHeight
                Case 20, 35, 50, 65
                    ' For example, a length of 130 at height 50 is between the listed 120 and 140,
                    ' so the price row uses the length returned by Find_Max_Closer_Length.
                    nNewLength = Find_Max_Closer_Length(uIn.iHeight, nOldLength)
                Case 95
                    If nOldLength >= 60 And nOldLength <= 140 Then
                        nNewLength = Find_Max_Closer_Length(uIn.iHeight, nOldLength)
                    Else
                        Return False
                    End If
            End Select

            ' Both the requested length and the length used for the price are written out, so the
            ' description shows the substitution.
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & CStr(uIn.iLength) & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & nNewLength & vbCrLf
            ' The base price row exists only for standard lengths, so the search code is built
            ' from the replacement length.
            uIn.iLength = nNewLength
        Else
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & CStr(uIn.iLength) & ", стандартная" & vbCrLf
        End If

        ' The colour is checked against the same standard list that Make_Code uses for the flag
        ' digit.
        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & "стандартный"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf

        ' Подключение
        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection
        ' Every connection other than 30, 60 and 00 is described as standard, including "20 или
        ' 70".
        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее правое"
            Case "00"
                uOut.sDesc = uOut.sDesc & " (отсутствует), без отверстий в кожухе"
            Case Else
                uOut.sDesc = uOut.sDesc & ", стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf

        ' Н/С
        If uIn.bNS Then uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf

        ' Расчет цены, мощности, объема
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        ' The search code comes from Make_Search_Code and is built while uIn.iLength still holds
        ' the replacement length.
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' The requested length is restored right after the search code is built, so the surcharge
        ' helpers below get it rather than the rounded one.
        uIn.iLength = nOldLength
        uAccessItem = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' In VB, comparing a String with = Nothing is true for both Nothing and "", so an empty
        ' name counts as "not found" and the calculation fails.
        If uAccessItem.sName = Nothing Then Return False
        ' The base row supplies the starting price, full price, power, N value and weight; the
        ' surcharges below add to the prices and the weight only.
        uOut.sBaseName = uAccessItem.sName
        uOut.dBasePrice = uAccessItem.dPrice
        uOut.dPrice = uAccessItem.dFullPrice
        uOut.dBasePower = uAccessItem.dPower
        uOut.dNValue = uAccessItem.dNValue
        uOut.dWeight = uAccessItem.dWeight

        ' Если радиатор нестандартной длины то выдать об этом предупреждение
        If Not bStandartLength Then
            ' Only dSurcharge is read afterwards. If the surcharge lookup fails, the whole
            ' calculation fails even though the base price was found.
            sStringCode = Nothing : bGetJHLRes = modDBs.GetJHLCodes("JHL.WALL_DIFF_LEN", sStringCode, dSurcharge)
            If Not bGetJHLRes Then Return False
            uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить "
            ' The surcharge is shown with two decimals and a leading zero (TriState.True). It goes
            ' only into the warning and is not added to dPrice.
            uOut.sWarning = uOut.sWarning & FormatNumber(dSurcharge, 2, TriState.True, TriState.UseDefault, TriState.UseDefault) & " € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения."
        End If

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uAccessItem.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Доплаты
        nPriceNumber = 2
        ' The top connection accessory is chosen by height. Height 20 has no code here, which
        ' matches its connection list lacking 30 and 60.
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            ' sJHLCode is reset so that a height with no accessory code (such as 20) passes
            ' Nothing to the lookup, and the name check then decides the outcome.
            sJHLCode = Nothing
            Select Case uIn.iHeight
                Case 35 : sJHLCode = "50900.1300200"
                Case 50 : sJHLCode = "50900.1300500"
                Case 65 : sJHLCode = "50900.1300800"
                Case 95 : sJHLCode = "50900.1301200"
            End Select
            uAccessItem = modDBs.FindAccessDBCode(sJHLCode)
            If uAccessItem.sName = Nothing Then Return False
            ' The accessory adds to base price, full price and weight. Power is left unchanged.
            uOut.dBasePrice = uOut.dBasePrice + uAccessItem.dPrice
            uOut.dPrice = uOut.dPrice + uAccessItem.dFullPrice
            uOut.dWeight = uOut.dWeight + uAccessItem.dWeight

            ' This line shows the accessory's unformatted full price, unlike the totals, which use
            ' RENDARIO_ROUND.
            uOut.sDesc = uOut.sDesc & nPriceNumber.ToString & ") Доплата за верхнее подключение (" & sJHLCode & "): " & uAccessItem.dFullPrice & " €." & vbCrLf
            nPriceNumber = nPriceNumber + 1
        End If

        ' Order fixes the step numbering: top connection, then 20x/30x, then NS. Any failure
        ' aborts the whole calculation.
        If Not Calculate_20x_30x(uIn, uOut, nPriceNumber) Then Return False
        ' Both helpers receive the same uIn, which now holds the requested length again, and they
        ' may add further step lines.
        If Not Calculate_NS(uIn, uOut, nPriceNumber) Then Return False

        ' Округление
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The price was just rounded to one decimal with AwayFromZero, so 12.25 becomes 12.3
        ' (banker's rounding would give 12.2). This step takes the next free step number.
        uOut.sDesc = uOut.sDesc & nPriceNumber.ToString & ") Округление до десятых." & vbCrLf

        ' Общая стоимость
        uOut.sDesc = uOut.sDesc & CALC_LINE
        ' The total uses the rounded dPrice, so it can differ slightly from the sum of the step
        ' lines listed above.
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Only a non-standard length or the NS heat exchanger marks the name as non-standard.
        ' Colour and connection do not.
        If bStandartLength And Not uIn.bNS Then uOut.sName = Info.sFullName Else uOut.sName = Info.sFullName & " (нестандартный)"
        ' Group and discount are copied unchanged from LotusInfo, whatever options were chosen.
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        ' True is reached only after the base row, any top-connection accessory, the length
        ' surcharge and both helpers have all succeeded.
        Return True
    End Function
End Class
