''' <summary>
''' Defines the Linea Plus Free-standing radiator for the shared csRendario pricing code. Initialize
''' fills Info with the allowed types, heights, lengths, connections, feet and colours, and fills
''' LotusInfo with export group names. Make_Code builds the full order code from an IN_PRODUCT_DESC.
''' Make_Search_Code builds a shorter key that drops colour, connection and heat-exchanger details,
''' and modDBs.FindAccessDBCode uses it to find the base radiator. Calculate_All ties these
''' together: it writes a step-by-step description, swaps a non-standard length for a table length
''' during the lookup, adds surcharges for top connection, feet and the helper steps, then rounds
''' the price. Initialize must run before the other methods, since they all read Info.
''' </summary>
Public Class csLineaPlusFS
    Inherits csRendario

    ''' <summary>
    ''' Nothing is set here; Info and LotusInfo are filled only by Initialize, which must run before
    ''' Make_Code, Make_Search_Code or Calculate_All read them.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Replaces Info and LotusInfo with fresh descriptors, so a second call discards the earlier
    ''' tables before refilling them.
    ''' </summary>
    Public Overrides Sub Initialize()

        'Обнуляем переменные
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        '*********************************************
        'Основная информация прибора
        '*********************************************

        Info.sName = "Linea Plus Free-standing"                     'Краткое наименование прибора
        Info.sFullName = "Радиатор Rendario Linea Plus Free-standing"   'Полное наименование прибора
        Info.sPrefix = "LINF"                                       'Кодовое обозначение прибора
        Info.bPossibleDifferentLength = True                        'Допускаются нестандартные длины
        Info.bPossibleNS = True                                     'Теплообменник может быть нестандартным (проходным)
        ' sFeet(0) = "AS" is the standard feet and sFeet(1) = "AL" the surcharged one.
        ' Calculate_All compares against these exact indexes, so reordering the array changes both
        ' the description and which surcharge code is built.
        Info.sFeet = New String() {"AS", "AL"}                      'Обозначения стандартных ножек
        Info.sColor = RENDARIO_ALL_COLORS                               'Возможные цвета прибора
        ' sFeetColor(0) acts as the default feet colour: Calculate_All replaces an empty input
        ' with it, and only other values add a "/colour" suffix in Make_Code or a feet surcharge.
        Info.sFeetColor = RENDARIO_ALL_FEET_COLORS                      'Возможные цвета ножек

        'Обозначения стандартных цветов
        Info.sStandartColors = New String() {"001", "133"}

        '*********************************************
        'Высоты прибора
        '*********************************************

        'Таблица обозначения подключений для прибора
        ReDim Info.sConnection(2)
        ' Each sConnection entry pairs a height with the connection codes offered at that height;
        ' the three heights here match the heights used in uDimensionType below.
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 35
        Info.sConnection(2).iHeight = 50
        ' Height 20 offers only the combined standard option "20 или 70", so it gets a one-element
        ' array instead of going through the loop.
        Info.sConnection(0).sConnection = New String() {"20 или 70"}
        ' Starts at index 1, so heights 35 and 50 get the standard option plus "30" and "60".
        ' These two are the only values Make_Code and Calculate_All treat as top connections.
        For i As Integer = 1 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next

        '*********************************************
        ' Все приборы
        '*********************************************

        ReDim Info.uDimensionType(5)
        ' Indexes 0–2 hold types 10, 15 and 20, which come in all three heights. Indexes 3–5 are
        ' filled further down with two heights only.
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        For i As Integer = 0 To 2
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 35
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            For ii As Integer = 0 To 2
                ' Sixteen standard lengths: 50 to 120 in steps of 10, then 140 to 280 in steps of
                ' 20. Calculate_All accepts a non-standard length only inside this 50–280 span.
                ReDim Info.uDimensionType(i).uHeight(ii).iLength(15)
                Info.uDimensionType(i).uHeight(ii).iLength(0) = 50
                Info.uDimensionType(i).uHeight(ii).iLength(1) = 60
                Info.uDimensionType(i).uHeight(ii).iLength(2) = 70
                Info.uDimensionType(i).uHeight(ii).iLength(3) = 80
                Info.uDimensionType(i).uHeight(ii).iLength(4) = 90
                Info.uDimensionType(i).uHeight(ii).iLength(5) = 100
                Info.uDimensionType(i).uHeight(ii).iLength(6) = 110
                Info.uDimensionType(i).uHeight(ii).iLength(7) = 120
                Info.uDimensionType(i).uHeight(ii).iLength(8) = 140
                Info.uDimensionType(i).uHeight(ii).iLength(9) = 160
                Info.uDimensionType(i).uHeight(ii).iLength(10) = 180
                Info.uDimensionType(i).uHeight(ii).iLength(11) = 200
                Info.uDimensionType(i).uHeight(ii).iLength(12) = 220
                Info.uDimensionType(i).uHeight(ii).iLength(13) = 240
                Info.uDimensionType(i).uHeight(ii).iLength(14) = 260
                Info.uDimensionType(i).uHeight(ii).iLength(15) = 280
            Next
        Next

        '*********************************************
        ' Приборы типа 1x
        '*********************************************

        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' Types 11, 16 and 21 have no height 20, so their uHeight arrays have two entries (35 and
        ' 50) with the same sixteen lengths.
        For i As Integer = 3 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(1)
            Info.uDimensionType(i).uHeight(0).iHeight = 35
            Info.uDimensionType(i).uHeight(1).iHeight = 50
            For ii As Integer = 0 To 1
                ReDim Info.uDimensionType(i).uHeight(ii).iLength(15)
                Info.uDimensionType(i).uHeight(ii).iLength(0) = 50
                Info.uDimensionType(i).uHeight(ii).iLength(1) = 60
                Info.uDimensionType(i).uHeight(ii).iLength(2) = 70
                Info.uDimensionType(i).uHeight(ii).iLength(3) = 80
                Info.uDimensionType(i).uHeight(ii).iLength(4) = 90
                Info.uDimensionType(i).uHeight(ii).iLength(5) = 100
                Info.uDimensionType(i).uHeight(ii).iLength(6) = 110
                Info.uDimensionType(i).uHeight(ii).iLength(7) = 120
                Info.uDimensionType(i).uHeight(ii).iLength(8) = 140
                Info.uDimensionType(i).uHeight(ii).iLength(9) = 160
                Info.uDimensionType(i).uHeight(ii).iLength(10) = 180
                Info.uDimensionType(i).uHeight(ii).iLength(11) = 200
                Info.uDimensionType(i).uHeight(ii).iLength(12) = 220
                Info.uDimensionType(i).uHeight(ii).iLength(13) = 240
                Info.uDimensionType(i).uHeight(ii).iLength(14) = 260
                Info.uDimensionType(i).uHeight(ii).iLength(15) = 280
            Next
        Next

        '*********************************************
        'Информация, требуемая для экспорта в LOTUS
        '*********************************************

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        ' Both Lotus fields carry the same text; Calculate_All copies them unchanged into
        ' uOut.sGroup and uOut.sDiscount.
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Appends parts in a fixed order: prefix, colour flag, "." plus height and length formatted
    ''' with RENDARIO_000, type, "." colour, "/" feet, then optional suffixes. For example, colour
    ''' "001", type "20", feet "AS", empty feet colour, connection "20 или 70" and bNS False give
    ''' "LINF0.", the formatted height and length, then "20.001/AS", with no suffixes.
    ''' </summary>
    Public Overrides Function Make_Code(uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        'Код теплового прибора
        sCode = Info.sPrefix

        'Цвет прибора (стандартный или нет)
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            ' 0 marks a colour listed in sStandartColors ("001" or "133"). Any other colour,
            ' including an empty string, is not found by IndexOf and gets 1.
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If

        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        sCode = sCode & uIn.sType
        sCode = sCode & "." & uIn.sColor
        sCode = sCode & "/" & uIn.sFeet

        'Цвет ножек
        If uIn.sFeetColor <> Info.sFeetColor(0) AndAlso uIn.sFeetColor <> vbNullString Then
            ' The feet colour is written only when it is set and differs from sFeetColor(0), so
            ' both the default colour and an empty value leave this part out.
            sCode = sCode & "/" & uIn.sFeetColor
        End If

        'Подключение
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            ' Only the top connections "30" and "60" appear in the code; "20 или 70" and any other
            ' value add nothing.
            sCode = sCode & "/" & uIn.sConnection
        End If

        'Проходной теплообменник
        If uIn.bNS Then sCode = sCode & "/NS"

        'Возвращаем код
        Make_Code = sCode
    End Function

    ''' <summary>
    ''' Builds the database key for the base radiator. It has the same prefix, colour flag, height,
    ''' length and type as Make_Code, but no colour, connection or "/NS", and the feet are followed
    ''' by a fixed "0". Colour "245", type "16" and feet "AL" give "LINF1.", the formatted height
    ''' and length, then "16/AL0".
    ''' </summary>
    Public Overrides Function Make_Search_Code(uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        'Код теплового прибора
        sCode = Info.sPrefix

        'Цвет прибора (стандартный или нет)

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If

        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        sCode = sCode & uIn.sType
        sCode = sCode & "/" & uIn.sFeet & "0" 'Знак "0" всегда, т.к. цвет ножек не влияет на поиск

        'Возвращаем код
        Return sCode
    End Function

    ''' <summary>
    ''' Fills uOut with code, description, base data and final price. It returns False as soon as
    ''' the length is out of range or any database or helper lookup fails, and uOut may then be
    ''' partly filled. The order is fixed: description, base lookup, length warning, top-connection
    ''' fitting, Calculate_20x_30x, feet surcharge, Calculate_20x_30x_Feets, Calculate_NS, rounding,
    ''' name.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim dSurcharge As Double
        Dim iStep As Integer
        Dim iSizeCategory As Integer
        Dim sSearchCode As String
        Dim bStandartLength As Boolean
        Dim bFound As Boolean
        Dim iFirstLength As Integer
        Dim iCalcLength As Integer
        Dim sCodeWarning As String

        '*********************************************
        'Начало процедуры
        '*********************************************

        'Возвращаем код искомого прибора
        uOut.sCode = Make_Code(uIn)

        'Действия программы
        uOut.sDesc = "Исходные данные..." & vbNewLine

        'Код - только для передачи
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine

        'Наименование прибора - только для передачи
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine

        'Тип прибора
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine

        'Высота прибора
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbNewLine

        'Находим стандартную длину, соответствующую нестандартной
        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' The ordered length is kept because uIn.iLength is overwritten with the table length for
        ' the search key and must be put back before the surcharge steps.
        iFirstLength = uIn.iLength
        If Not bStandartLength Then

            ' A non-standard length outside 50–280 stops the calculation before any lookup. Inside
            ' that range, Find_Max_Closer_Length supplies the length used to find the base
            ' radiator.
            If iFirstLength >= 50 AndAlso iFirstLength <= 280 Then
                iCalcLength = Find_Max_Closer_Length(uIn.iHeight, iFirstLength)
            Else
                '*** WARNING: неправильно выбрана длина прибора
                Return False
            End If

            ' Both the ordered and the substituted length go into the description, so it shows
            ' which length was actually priced.
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbNewLine

            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & iCalcLength & vbNewLine

            'Длина прибора, используемая для вычислений
            uIn.iLength = iCalcLength

        Else

            'Длина прибора
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbNewLine

        End If

        'Цвет прибора (стандартный или нет)
        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & ", стандартный"
        Else
            uOut.sDesc = uOut.sDesc & ", нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbNewLine

        'Подключение
        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection
        ' These labels match Make_Code: only "30" and "60" are named as non-standard top
        ' connections, and every other value, including an empty one, is described as standard.
        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее правое"
            Case Else
                uOut.sDesc = uOut.sDesc & ", стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbNewLine

        '-- Регулируемые ножки
        uOut.sDesc = uOut.sDesc & "Ножки: " & uIn.sFeet
        ' Any feet value other than sFeet(0) is described as extended feet here, not only "AL".
        If uIn.sFeet = Info.sFeet(0) Then
            uOut.sDesc = uOut.sDesc & ", стандартные регулируемые"
        Else
            uOut.sDesc = uOut.sDesc & ", нестандартные, удлиненные регулируемые"
        End If
        uOut.sDesc = uOut.sDesc & vbNewLine

        '-- Если не выбран цвет ножек, то присваиваем по умолчанию
        If uIn.sFeetColor = vbNullString Then
            ' The default is filled in after Make_Code has run, so the order code is unchanged.
            ' The colour checks below and in the feet surcharge then compare against a real value
            ' rather than an empty string.
            uIn.sFeetColor = Info.sFeetColor(0)
        End If

        '-- Цвет ножек
        uOut.sDesc = uOut.sDesc & "Цвет ножек: " & uIn.sFeetColor
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            uOut.sDesc = uOut.sDesc & ", нестандартный"
        Else
            uOut.sDesc = uOut.sDesc & ", стандартный серый"
        End If
        uOut.sDesc = uOut.sDesc & vbNewLine

        'Проходной теплообменник
        If uIn.bNS Then
            uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbNewLine
        End If

        'Метод вычисления
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        '*********************************************
        'Расчет
        '*********************************************

        'Проверяем наличие заказного теплового прибора в БД
        sSearchCode = Make_Search_Code(uIn)

        'Возвращаем код искомого прибора
        uOut.sBaseCode = sSearchCode

        'Восстанавливаем исходную длину прибора
        uIn.iLength = iFirstLength

        'Ищем прибор
        Dim tDBFields As modDBs.DBFields = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' An empty name from the lookup counts as not found, and the calculation ends without a
        ' price.
        If tDBFields.sName = vbNullString Then Return False

        'Возвращаем основные размеры стандартного прибора
        uOut.sBaseName = tDBFields.sName
        ' dBasePrice and dPrice start from the database prices and each later step adds to them,
        ' so this must come before any surcharge.
        uOut.dBasePrice = tDBFields.dPrice
        uOut.dPrice = tDBFields.dFullPrice
        uOut.dBasePower = tDBFields.dPower
        uOut.dNValue = tDBFields.dNValue
        uOut.dWeight = tDBFields.dWeight

        If Not bStandartLength Then
            'Добавляем информацию по доплате для нестанадртной длины
            bFound = modDBs.GetJHLCodes("JHL.WALL_DIFF_LEN", sCodeWarning, dSurcharge)
            ' The non-standard-length surcharge is not added to the price; it is only quoted per
            ' batch in sWarning. A missing JHL.WALL_DIFF_LEN entry still fails the whole
            ' calculation.
            If Not bFound Then Return False
            uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить "
            ' FormatNumber with two decimals and TriState.True prints a value such as 0.5 with its
            ' leading zero and two decimal places.
            uOut.sWarning = uOut.sWarning & FormatNumber(dSurcharge, 2, TriState.True) & " € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения."
        End If

        'Промежуточный расчет
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(tDBFields.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        'Счетчик шагов расчета
        iStep = 2

        '*********************************************
        'Доплата за верхнее подключение
        '*********************************************

        sCodeWarning = vbNullString

        ' The fitting code depends on the height. Its prices and weight are added to the totals,
        ' and the step counter advances only when this surcharge applies.
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            Dim sSearchUpFitting As String
            ' Only heights 35 and 50 have fitting codes, matching the connection table, where
            ' height 20 offers no top connection.
            Select Case uIn.iHeight
                Case 35
                    If uIn.sConnection = "30" Then
                        sSearchUpFitting = "50900.1300202"
                    ElseIf uIn.sConnection = "60" Then
                        sSearchUpFitting = "50900.1300201"
                    End If
                Case 50
                    sSearchUpFitting = "50900.1300500"
            End Select
            tDBFields = modDBs.FindAccessDBCode(sSearchUpFitting)
            If tDBFields.sName = vbNullString Then Return False

            uOut.dBasePrice = uOut.dBasePrice + tDBFields.dPrice
            uOut.dPrice = uOut.dPrice + tDBFields.dFullPrice
            uOut.dWeight = uOut.dWeight + tDBFields.dWeight
            uOut.sDesc = uOut.sDesc & iStep.ToString & ") Доплата за верхнее подключение. " & _
                "Код: " & sSearchUpFitting & ", цена: " & CStr(tDBFields.dFullPrice) & " €." & vbNewLine
            iStep = iStep + 1
        End If

        '*********************************************
        'В зависиомости от высоты
        '*********************************************

        'Считаем высоты и стандартные размеры
        If Not Calculate_20x_30x(uIn, uOut, iStep) Then Return False

        '*********************************************
        'Доплата за нестандартную длину
        '*********************************************

        'Определяем категорию размера
        If uIn.iLength >= 40 AndAlso uIn.iLength < 120 Then
            ' Length bands pick the suffix of the feet surcharge code: 40–119 gives 2, 120–220
            ' gives 3 and 221–300 gives 4. uIn.iLength holds the ordered length again here, so a
            ' non-standard 150 falls in band 3. A length outside every band leaves iSizeCategory
            ' at 0.
            iSizeCategory = 2
        ElseIf uIn.iLength >= 120 AndAlso uIn.iLength <= 220 Then
            iSizeCategory = 3
        ElseIf uIn.iLength > 220 AndAlso uIn.iLength <= 300 Then
            iSizeCategory = 4
        End If

        '*********************************************
        'Доплата за регулируемые ножки
        '*********************************************

        If uIn.sFeet = Info.sFeet(1) Then
            ' AL feet always carry a surcharge: JHL.FEET_AL0_n for the default colour and
            ' JHL.FEET_AL1_n otherwise. For example, AL feet in a non-default colour at length 240
            ' give "JHL.FEET_AL1_4".
            If uIn.sFeetColor = Info.sFeetColor(0) Then
                sCodeWarning = "JHL.FEET_AL0_"
            Else
                sCodeWarning = "JHL.FEET_AL1_"
            End If
            sCodeWarning = sCodeWarning & iSizeCategory.ToString
            If Not Calculate_Surcharge(sCodeWarning, uOut, iStep) Then Return False
        Else
            ' Any feet other than sFeet(1) are surcharged only for a non-default colour, under
            ' JHL.FEET_AS1_n. Default-coloured standard feet add nothing.
            If uIn.sFeetColor <> Info.sFeetColor(0) Then
                sCodeWarning = "JHL.FEET_AS1_" & iSizeCategory.ToString
                If Not Calculate_Surcharge(sCodeWarning, uOut, iStep) Then Return False
            End If
        End If

        '*********************************************
        'Доплата за 20x, 30x, ножки, теплообменник
        '*********************************************

        If Not Calculate_20x_30x_Feets(uIn, uOut, iStep) Then Return False

        '*********************************************
        'Расчет тепловых приборов с НЕСТАНДАРТНЫМ ТЕПЛООБМЕННИКОМ
        '*********************************************

        'Теплообменник нестандартный, проходной
        If Not Calculate_NS(uIn, uOut, iStep) Then Return False

        '*********************************************
        'Округляем до десятых
        '*********************************************

        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' AwayFromZero sends midpoints away from zero, so 12.25 becomes 12.3 rather than the 12.2
        ' that default banker's rounding would give.
        uOut.sDesc = uOut.sDesc & iStep.ToString & ") Округление до десятых." & vbNewLine

        '*********************************************
        'Возвращаем итоговый результат
        '*********************************************

        'Все тепловые приборы
        uOut.sDesc = uOut.sDesc & CALC_LINE

        'Если искали стандартный тепловой прибор, то округляем и выдаем результат
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        If bStandartLength And Not uIn.bNS Then
            ' The plain full name needs both a standard length and an ordinary heat exchanger;
            ' either departure marks the name as non-standard.
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        'Группа дискаунт.. в Лотусе
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        'Успешный расчет
        Return True

    End Function

End Class
