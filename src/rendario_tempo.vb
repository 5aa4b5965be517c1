' Two radiator models share one pattern built on csRendario: Initialize fills the shared Info and
' LotusInfo structures with the model's catalog, and the other methods read them back. Make_Code
' turns an order description into the full product code, and Make_Search_Code gives the shorter
' key used to look up the base price. Calculate_All calls both, finds the base record with
' FindAccessDBCode, then adds surcharges one by one as numbered steps in the uOut.sDesc text, and
' rounds the total. Initialize must run first, because the codes are built from Info.sPrefix and
' the feet comparisons read Info.sFeet and Info.sFeetColor.
Option Strict On
''' <summary>
''' Free-standing variant: the only one of the two that prices feet (AS or AL, in any colour) and
''' calls Calculate_20x_30x_Feets.
''' </summary>
Public Class csTempoFS
    Inherits csRendario
    ' Наследуем открытый класс
    ' класса RendarioHelper
    Public Overrides Sub Initialize()
        ' Переопределенный метод инициализации
        ' свойств объекта
        Dim i, y As Integer
        ' Both structures are cleared before refilling, so no value from an earlier Initialize or
        ' another model survives.
        Info = Nothing          ' Очищаем все
        LotusInfo = Nothing     ' поля
        ' Заполняем уникальные поля
        Info.sName = "Tempo Free-standing"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "TEMF"
        Info.bPossibleDifferentLength = False
        Info.bPossibleNS = True

        ' Index 0 "AS" is the standard foot; Calculate_All compares uIn.sFeet with index 1 "AL" to
        ' decide whether the long-feet surcharge applies.
        ReDim Info.sFeet(1)
        Info.sFeet(0) = "AS"
        Info.sFeet(1) = "AL"

        ' У данного прибора нет вообще серого цвета по умолчанию
        Info.sColor = New String() {"101"}
        ' Arrays are reference types, so the standard colour list is the same one-element array as
        ' sColor, not a copy.
        Info.sStandartColors = Info.sColor
        ' Index 0 of this list is treated as the standard feet colour by Make_Code and
        ' Calculate_All; any other value adds a code segment and a surcharge.
        Info.sFeetColor = RENDARIO_ALL_FEET_COLORS

        ' One entry per height (20, 30, 40, 50), each listing the connection options allowed at
        ' that height.
        ReDim Info.sConnection(3)
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 30
        Info.sConnection(2).iHeight = 40
        Info.sConnection(3).iHeight = 50
        ' Высота 20 мм только с 521
        ReDim Info.sConnection(0).sConnection(0)
        ' Height 20 offers only the standard option, so the top connections "30" and "60", which
        ' Calculate_All prices as a surcharge, cannot be chosen at that height.
        Info.sConnection(0).sConnection(0) = "20 или 70"
        ' Остальные высоты
        For i = 1 To UBound(Info.sConnection)
            ' Heights 30–50 also allow "30" (top left) and "60" (top right), the two values
            ' Make_Code appends to the code.
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next
        ' Заполняем размеры
        ReDim Info.uDimensionType(5)
        ' Начальные габариты
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        ' Основные габариты
        For i = 0 To 2
            ' Types 10, 15 and 20 take heights 20–50; the deep types 11, 16 and 21 below start at
            ' 30, so a 20 mm device exists only in the first three types.
            ReDim Info.uDimensionType(i).uHeight(3)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 30
            Info.uDimensionType(i).uHeight(2).iHeight = 40
            Info.uDimensionType(i).uHeight(3).iHeight = 50
            For y = 0 To 3
                ' Диапазон 70мм
                ReDim Info.uDimensionType(i).uHeight(y).iLength(17)
                ' Заполняем диапазон 70мм
                Info.uDimensionType(i).uHeight(y).iLength(0) = 40
                ' The same 18 standard lengths are used for every type and height: 40–120 in steps
                ' of 10, then 140–300 in steps of 20; Calculate_All accepts a non-standard length
                ' only within these 40–300 bounds.
                Info.uDimensionType(i).uHeight(y).iLength(1) = 50
                Info.uDimensionType(i).uHeight(y).iLength(2) = 60
                Info.uDimensionType(i).uHeight(y).iLength(3) = 70
                Info.uDimensionType(i).uHeight(y).iLength(4) = 80
                Info.uDimensionType(i).uHeight(y).iLength(5) = 90
                Info.uDimensionType(i).uHeight(y).iLength(6) = 100
                Info.uDimensionType(i).uHeight(y).iLength(7) = 110
                Info.uDimensionType(i).uHeight(y).iLength(8) = 120
                Info.uDimensionType(i).uHeight(y).iLength(9) = 140
                Info.uDimensionType(i).uHeight(y).iLength(10) = 160
                Info.uDimensionType(i).uHeight(y).iLength(11) = 180
                Info.uDimensionType(i).uHeight(y).iLength(12) = 200
                Info.uDimensionType(i).uHeight(y).iLength(13) = 220
                Info.uDimensionType(i).uHeight(y).iLength(14) = 240
                Info.uDimensionType(i).uHeight(y).iLength(15) = 260
                Info.uDimensionType(i).uHeight(y).iLength(16) = 280
                Info.uDimensionType(i).uHeight(y).iLength(17) = 300
            Next
        Next
        ' Глубокие габариты
        Info.uDimensionType(3).sType = "11"
        ' Deep types get three heights (30, 40, 50), so their uHeight arrays are one shorter than
        ' those of the first three types.
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        For i = 3 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 30
            Info.uDimensionType(i).uHeight(1).iHeight = 40
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            For y = 0 To 2
                ' Диапазон 70мм
                ReDim Info.uDimensionType(i).uHeight(y).iLength(17)
                ' Заполняем диапазон 70мм
                Info.uDimensionType(i).uHeight(y).iLength(0) = 40
                Info.uDimensionType(i).uHeight(y).iLength(1) = 50
                Info.uDimensionType(i).uHeight(y).iLength(2) = 60
                Info.uDimensionType(i).uHeight(y).iLength(3) = 70
                Info.uDimensionType(i).uHeight(y).iLength(4) = 80
                Info.uDimensionType(i).uHeight(y).iLength(5) = 90
                Info.uDimensionType(i).uHeight(y).iLength(6) = 100
                Info.uDimensionType(i).uHeight(y).iLength(7) = 110
                Info.uDimensionType(i).uHeight(y).iLength(8) = 120
                Info.uDimensionType(i).uHeight(y).iLength(9) = 140
                Info.uDimensionType(i).uHeight(y).iLength(10) = 160
                Info.uDimensionType(i).uHeight(y).iLength(11) = 180
                Info.uDimensionType(i).uHeight(y).iLength(12) = 200
                Info.uDimensionType(i).uHeight(y).iLength(13) = 220
                Info.uDimensionType(i).uHeight(y).iLength(14) = 240
                Info.uDimensionType(i).uHeight(y).iLength(15) = 260
                Info.uDimensionType(i).uHeight(y).iLength(16) = 280
                Info.uDimensionType(i).uHeight(y).iLength(17) = 300
            Next
        Next
        ' Группы лотуса
        LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        ' Group and discount are copied unchanged into uOut at the end of a successful
        ' Calculate_All.
        LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' The code is assembled as prefix, "0.", formatted height and length, type, "." and colour,
    ''' then "/" and the feet, with optional segments after that; for example type "11", colour
    ''' "101", feet "AL", connection "30" and NS give
    ''' TEMF0.&lt;height&gt;&lt;length&gt;11.101/AL/30/NS.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Строим код прибора по входным данным uIn
        Make_Code = Info.sPrefix
        Make_Code &= "0"
        ' Высота
        Make_Code &= "." & Format(uIn.iHeight, RENDARIO_000)
        ' Ширина
        Make_Code &= Format(uIn.iLength, RENDARIO_000)
        ' Тип прибора
        Make_Code &= uIn.sType
        ' Цвет
        Make_Code &= "." & uIn.sColor
        ' Ножки регулируемые
        ' Ножки не без регулированных
        Make_Code &= "/" & uIn.sFeet
        ' Цвет ножек только серый
        If (uIn.sFeetColor <> Info.sFeetColor(0)) AndAlso
        (uIn.sFeetColor <> Nothing) Then
            ' The feet colour is appended only when it is set and differs from the standard one;
            ' in VB a string compared with Nothing acts as an empty string, so both Nothing and ""
            ' add no segment.
            Make_Code = Make_Code & "/" & uIn.sFeetColor
        End If

        ' Only the two top connections appear in the code; the standard "20 или 70" adds nothing.
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            Make_Code = Make_Code & "/" & uIn.sConnection
        End If

        If uIn.bNS Then
            Make_Code &= "/NS"
        End If

    End Function

    ''' <summary>
    ''' Colour, feet, connection and NS are left out and "/AS" is always used, so every variant of
    ''' one height, length and type maps to a single base record, and the extras are priced
    ''' separately in Calculate_All.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Строим код прибора для поиска его стоимости
        Make_Search_Code = Info.sPrefix & "0" & "." & Format(uIn.iHeight, RENDARIO_000) &
        Format(uIn.iLength, RENDARIO_000) & uIn.sType & "/AS"
    End Function

    ''' <summary>
    ''' Returns False as soon as a length is outside 40–300 or a lookup fails, leaving uOut partly
    ''' filled; on success uOut holds the code, the description, the name, the price figures and the
    ''' groups.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' Цена:
        ' Ищем базовую модель
        ' Определяем находиться ли цвет среди белого или серого цвета
        Dim bStandardLength As Boolean
        Dim iCurLength, iMaxLength, iStep, iFeetCount As Integer

        ' Сохраняем сгенерированный в бинарный код прибора
        uOut.sCode = Make_Code(uIn)

        ' Начало формирования описания
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc &= "Код: " & uOut.sCode & vbNewLine

        uOut.sDesc &= "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc &= "Высота прибора: " & CType(uIn.iHeight, String) & vbNewLine

        ' Example: a length of 130 is not in the table but lies in 40–300, so
        ' Find_Max_Closer_Length supplies a listed length for pricing; a length of 350 returns
        ' False before any lookup.
        bStandardLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        iCurLength = uIn.iLength
        ' Вычисления для нестандартной длины
        If Not bStandardLength Then
            If (iCurLength >= 40) AndAlso (iCurLength <= 300) Then
                iMaxLength = Find_Max_Closer_Length(uIn.iHeight, iCurLength)
            Else
                Return False
            End If
            uOut.sDesc &= "Длина прибора: " & CType(uIn.iLength, String) & ", нестандартная" & vbNewLine
            uOut.sDesc &= "Длина прибора, используемая для вычислений: " & CType(iMaxLength, String) & vbNewLine
            ' The length is swapped only so that Make_Search_Code builds a code for a listed
            ' length; it is set back right after, so the feet count below uses the real length.
            uIn.iLength = iMaxLength
        Else
            uOut.sDesc &= "Длина прибора: " & CType(uIn.iLength, String) & ", стандартная" & vbNewLine
        End If
        ' The colour is described as standard without checking it against Info.sColor.
        uOut.sDesc &= "Цвет: " & uIn.sColor & ", стандартный" & vbNewLine

        ' Описание подключения
        uOut.sDesc &= "Подключение: " & uIn.sConnection & ", "
        ' Стандартное подключение
        Select Case uIn.sConnection
            Case "30" ' Верхнее подключение нестандартное, двухтрубное, левое
                uOut.sDesc &= "нестандартное, верхнее левое"
            Case "60" ' Верхнее подключение нестандартное, двухтрубное, правое
                uOut.sDesc &= "нестандартное, верхнее правое"
            Case Else
                uOut.sDesc &= "стандартное"
        End Select
        uOut.sDesc &= vbNewLine
        ' Стандартные ножки
        If uIn.sFeet = "AS" Then
            uOut.sDesc &= "Ножки: AS, стандартные регулируемые" & vbNewLine
        Else
            uOut.sDesc &= "Ножки: AL, нестандартные, удлиненные регулируемые" & vbNewLine
        End If
        ' Цвет ножек
        If uIn.sFeetColor = Nothing Then
            ' An unset feet colour becomes the standard one here, so the comparisons below and the
            ' feet surcharge treat a missing colour as standard.
            uIn.sFeetColor = Info.sFeetColor(0)
        End If
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            uOut.sDesc &= "Цвет ножек: " & uIn.sFeetColor & ", нестандартный" & vbNewLine
        Else
            uOut.sDesc &= "Цвет ножек: серый, стандартный" & vbNewLine
        End If

        If uIn.bNS Then
            uOut.sDesc &= "Теплообменник: нестандартный, проходной" & vbNewLine
        End If
        ' Добавляем разделительную строку
        uOut.sDesc &= CALC_METHOD

        ' Must run while uIn.iLength still holds the substituted length; moving it after the
        ' restore would search for a length that is not in the table.
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Восстанавливаем значение длины
        uIn.iLength = iCurLength
        ' Считываем из базы цену прибора по сгенерированному коду

        With FindAccessDBCode(uOut.sBaseCode)
            ' A record with no name means the code was not found, and pricing stops.
            If .sName = Nothing Then
                ' Не нашли модель в базе, поэтому прекращаем вычисления
                Return False
            Else
                ' Заполняем стандартные поля прибора
                uOut.sBaseName = .sName
                ' dPrice goes to dBasePrice and dFullPrice to dPrice; every later surcharge is
                ' added to both fields the same way.
                uOut.dBasePrice = .dPrice
                uOut.dPrice = .dFullPrice
                uOut.dBasePower = .dPower
                uOut.dNValue = .dNValue
                uOut.dWeight = .dWeight
            End If
            ' Вычисление наценки
            If Not bStandardLength Then
                ' A non-standard length only adds this warning; the price itself is not changed
                ' here.
                uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. К рассчитанной цене прибора будет применена специальная наценка. Информация о величине наценки доступна только по запросу на заводе."
            End If
            ' Заполняем описание
            uOut.sDesc &= CALC_SOURCE_PRICE & Format(.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
        End With

        ' Определяем увеличение цены из-за различий типа подключения
        iStep = 2
        ' Step 1 is the base price line written above, so surcharge steps start at 2; iStep is
        ' passed to the helpers below, and its final value numbers the rounding step.
        Dim sCalcCode As String = Nothing
        ' Left and right top connections cost the same here: one code per height, 30, 40 or 50;
        ' any other height leaves sCalcCode as Nothing.
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            Select Case uIn.iHeight
                Case 30 : sCalcCode = "50900.1300100"
                Case 40 : sCalcCode = "50900.1300300"
                Case 50 : sCalcCode = "50900.1300500"
            End Select
            With FindAccessDBCode(sCalcCode)
                If .sName = Nothing Then
                    Return False
                Else
                    uOut.dBasePrice += .dPrice
                    uOut.dPrice += .dFullPrice
                    uOut.dWeight += .dWeight
                End If
                ' Заполняем описание
                uOut.sDesc &= iStep.ToString & ") " & "Доплата за верхнее подключение. Код: " &
                sCalcCode & ", цена: " & CType(.dFullPrice, String) & " €." & vbNewLine
                ' Advanced only when this surcharge line was written, so the step numbers stay
                ' consecutive.
                iStep += 1
            End With
        End If

        ' Теплообменник
        If Not Calculate_NS(uIn, uOut, iStep) Then
            ' A False from the heat exchanger step ends the whole calculation without a price.
            Return False
        End If

        ' Увеличение цены за удлиненные ножки
        If (uIn.iLength >= 40) AndAlso (uIn.iLength <= 120) Then
            ' The feet count follows the real length: 40–120 gives 2, 121–220 gives 3, 221–300
            ' gives 4; for example a length of 130 needs 3 feet.
            iFeetCount = 2
        ElseIf (uIn.iLength > 120) AndAlso (uIn.iLength <= 220) Then
            iFeetCount = 3
        ElseIf (uIn.iLength > 220) AndAlso (uIn.iLength <= 300) Then
            iFeetCount = 4
        End If
        ' Long AL feet are always charged: AL0 for the standard colour, AL1 for any other, with
        ' the feet count appended; for example AL in a non-standard colour at length 250 gives
        ' "JHL.FEET_AL1_4".
        If uIn.sFeet = Info.sFeet(1) Then
            ' Стоимость удлиненных ножек
            If uIn.sFeetColor = Info.sFeetColor(0) Then
                sCalcCode = "JHL.FEET_AL0_"
            Else
                sCalcCode = "JHL.FEET_AL1_"
            End If
            sCalcCode &= iFeetCount.ToString
            If Not Calculate_Surcharge(sCalcCode, uOut, iStep) Then
                Return False
            End If
            ' Увеличение цены за удлиненные ножки
        ElseIf uIn.sFeetColor <> Info.sFeetColor(0) Then
            ' Стоимость стандартных ножек другого цвета
            sCalcCode = "JHL.FEET_AS1_" & iFeetCount.ToString
            ' Standard AS feet are charged only when their colour is not the standard one; AS in
            ' the standard colour adds no step.
            If Not Calculate_Surcharge(sCalcCode, uOut, iStep) Then
                Return False
            End If
        End If

        ' Доплаты из-за высоты 20 или 30 мм
        If Not Calculate_20x_30x_Feets(uIn, uOut, iStep) Then
            ' Run after the feet surcharges, so its step number follows theirs.
            Return False
        End If

        ' Округление до десятых
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= iStep.ToString & ") Округление до десятых." & vbNewLine

        ' Добавляем закрывающую строку
        uOut.sDesc &= CALC_LINE
        ' Добавляем итоговую цену
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Серийный или нестандартный
        If bStandardLength And (uIn.bNS = False) Then
            ' Only a non-standard length or the NS heat exchanger marks the device as
            ' non-standard; top connections and feet options do not.
            uOut.sName = Info.sFullName
        Else : uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        ' Заполняем группы Lotus
        uOut.sGroup = LotusInfo.sGroup
        ' Reached only when every lookup succeeded; any earlier Return False leaves the groups
        ' unset.
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
End Class
''' <summary>
''' Wall-mounted variant with more heights (up to 90) and an extra "00" connection; it has no feet
''' data, so neither its code nor its price includes feet.
''' </summary>
Public Class csTempoWall
    Inherits csRendario
    ' Наследуем открытый класс
    ' класса RendarioHelper
    Public Overrides Sub Initialize()
        ' Переопределенный метод инициализации
        ' свойств объекта
        Dim i, y As Integer
        ' Both structures are cleared here as well, so this model keeps no feet data of any kind.
        Info = Nothing          ' Очищаем все
        LotusInfo = Nothing     ' поля
        ' Заполняем уникальные поля
        Info.sName = "Tempo Wall"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "TEMW"
        Info.bPossibleDifferentLength = False
        Info.bPossibleNS = True
        ' Не имеет низкого серого цвета кроме стандартных
        Info.sColor = New String() {"101"}
        ' One standard colour shared by reference with sColor; Calculate_All below writes "101"
        ' into the description as a literal.
        Info.sStandartColors = Info.sColor

        ' Seven heights: 20, 30, 40, 50, 60, 70 and 90.
        ReDim Info.sConnection(6)
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 30
        Info.sConnection(2).iHeight = 40
        Info.sConnection(3).iHeight = 50
        Info.sConnection(4).iHeight = 60
        Info.sConnection(5).iHeight = 70
        Info.sConnection(6).iHeight = 90
        ' Высота 20
        ReDim Info.sConnection(0).sConnection(0)
        ' Height 20 allows the standard connection or "00" (no connection holes), but no top
        ' connection.
        Info.sConnection(0).sConnection = New String() {"20 или 70", "00"}
        ' Остальные высоты
        For i = 1 To UBound(Info.sConnection)
            ' Every other height also allows the top connections "30" and "60".
            Info.sConnection(i).sConnection = New String() {"20 или 70", "30", "60", "00"}
        Next

        ' Заполняем размеры
        ReDim Info.uDimensionType(5)
        ' Начальные габариты
        Info.uDimensionType(0).sType = "10"
        ' The first three types are the standard ones and the last three are deep, set up in the
        ' two loops below.
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' Основные габариты
        For i = 0 To 2
            ' Standard types take all seven heights from 20 to 90.
            ReDim Info.uDimensionType(i).uHeight(6)
            Info.uDimensionType(i).uHeight(0).iHeight = 20
            Info.uDimensionType(i).uHeight(1).iHeight = 30
            Info.uDimensionType(i).uHeight(2).iHeight = 40
            Info.uDimensionType(i).uHeight(3).iHeight = 50
            Info.uDimensionType(i).uHeight(4).iHeight = 60
            Info.uDimensionType(i).uHeight(5).iHeight = 70
            Info.uDimensionType(i).uHeight(6).iHeight = 90
            For y = 0 To UBound(Info.uDimensionType(i).uHeight)
                ' Диапазон 70мм
                ReDim Info.uDimensionType(i).uHeight(y).iLength(17)
                ' Заполняем диапазон 70мм
                Info.uDimensionType(i).uHeight(y).iLength(0) = 40
                Info.uDimensionType(i).uHeight(y).iLength(1) = 50
                Info.uDimensionType(i).uHeight(y).iLength(2) = 60
                Info.uDimensionType(i).uHeight(y).iLength(3) = 70
                Info.uDimensionType(i).uHeight(y).iLength(4) = 80
                Info.uDimensionType(i).uHeight(y).iLength(5) = 90
                Info.uDimensionType(i).uHeight(y).iLength(6) = 100
                Info.uDimensionType(i).uHeight(y).iLength(7) = 110
                Info.uDimensionType(i).uHeight(y).iLength(8) = 120
                Info.uDimensionType(i).uHeight(y).iLength(9) = 140
                Info.uDimensionType(i).uHeight(y).iLength(10) = 160
                Info.uDimensionType(i).uHeight(y).iLength(11) = 180
                Info.uDimensionType(i).uHeight(y).iLength(12) = 200
                Info.uDimensionType(i).uHeight(y).iLength(13) = 220
                Info.uDimensionType(i).uHeight(y).iLength(14) = 240
                Info.uDimensionType(i).uHeight(y).iLength(15) = 260
                Info.uDimensionType(i).uHeight(y).iLength(16) = 280
                Info.uDimensionType(i).uHeight(y).iLength(17) = 300
            Next
        Next
        ' Глубокие габариты
        For i = 3 To 5
            ' Deep types take six heights, from 30 to 90, with no 20.
            ReDim Info.uDimensionType(i).uHeight(5)
            Info.uDimensionType(i).uHeight(0).iHeight = 30
            Info.uDimensionType(i).uHeight(1).iHeight = 40
            Info.uDimensionType(i).uHeight(2).iHeight = 50
            Info.uDimensionType(i).uHeight(3).iHeight = 60
            Info.uDimensionType(i).uHeight(4).iHeight = 70
            Info.uDimensionType(i).uHeight(5).iHeight = 90
            For y = 0 To UBound(Info.uDimensionType(i).uHeight)
                ' Диапазон 70мм
                ReDim Info.uDimensionType(i).uHeight(y).iLength(17)
                ' Заполняем диапазон 70мм
                Info.uDimensionType(i).uHeight(y).iLength(0) = 40
                Info.uDimensionType(i).uHeight(y).iLength(1) = 50
                Info.uDimensionType(i).uHeight(y).iLength(2) = 60
                Info.uDimensionType(i).uHeight(y).iLength(3) = 70
                Info.uDimensionType(i).uHeight(y).iLength(4) = 80
                Info.uDimensionType(i).uHeight(y).iLength(5) = 90
                Info.uDimensionType(i).uHeight(y).iLength(6) = 100
                Info.uDimensionType(i).uHeight(y).iLength(7) = 110
                Info.uDimensionType(i).uHeight(y).iLength(8) = 120
                Info.uDimensionType(i).uHeight(y).iLength(9) = 140
                Info.uDimensionType(i).uHeight(y).iLength(10) = 160
                Info.uDimensionType(i).uHeight(y).iLength(11) = 180
                Info.uDimensionType(i).uHeight(y).iLength(12) = 200
                Info.uDimensionType(i).uHeight(y).iLength(13) = 220
                Info.uDimensionType(i).uHeight(y).iLength(14) = 240
                Info.uDimensionType(i).uHeight(y).iLength(15) = 260
                Info.uDimensionType(i).uHeight(y).iLength(16) = 280
                Info.uDimensionType(i).uHeight(y).iLength(17) = 300
            Next
        Next

        ' Группы лотуса
        LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        ' Copied into uOut at the end of a successful Calculate_All.
        LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub
    ''' <summary>
    ''' Same layout as the free-standing code but without the feet parts; "00" is appended like the
    ''' top connections, so a holeless variant gets its own code.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Строим код прибора по входным данным uIn
        Make_Code = Info.sPrefix
        Make_Code &= "0"
        ' Высота
        Make_Code &= "." & Format(uIn.iHeight, RENDARIO_000)
        ' Ширина
        Make_Code &= Format(uIn.iLength, RENDARIO_000)
        ' Тип прибора
        Make_Code &= uIn.sType
        ' Цвет
        Make_Code &= "." & uIn.sColor

        If (uIn.sConnection = "30") Or _
        (uIn.sConnection = "60") Or (uIn.sConnection = "00") Then
            Make_Code = Make_Code & "/" & uIn.sConnection
        End If

        If uIn.bNS Then
            Make_Code &= "/NS"
        End If

    End Function
    ''' <summary>
    ''' Same flow as the free-standing Calculate_All, minus the feet steps; the heat exchanger is
    ''' the last surcharge before rounding.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' Цена:
        ' Ищем базовую модель
        ' Определяем находиться ли цвет среди белого или серого цвета
        Dim bStandardLength As Boolean
        Dim iCurLength, iMaxLength, iStep As Integer

        ' Сохраняем сгенерированный в бинарный код прибора
        uOut.sCode = Make_Code(uIn)

        ' Начало формирования описания
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc &= "Код: " & uOut.sCode & vbNewLine

        uOut.sDesc &= "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc &= "Высота прибора: " & CType(uIn.iHeight, String) & vbNewLine

        bStandardLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' The real length is kept so it can be restored after the search code is built; lengths
        ' outside 40–300 return False.
        iCurLength = uIn.iLength
        ' Вычисления для нестандартной длины
        If Not bStandardLength Then
            If (iCurLength >= 40) AndAlso (iCurLength <= 300) Then
                iMaxLength = Find_Max_Closer_Length(uIn.iHeight, iCurLength)
            Else
                Return False
            End If
            uOut.sDesc &= "Длина прибора: " & CType(uIn.iLength, String) & ", нестандартная" & vbNewLine
            uOut.sDesc &= "Длина прибора, используемая для вычислений: " & CType(iMaxLength, String) & vbNewLine
            ' The substituted length is used only by Make_Search_Code and is restored right after
            ' it.
            uIn.iLength = iMaxLength
        Else
            uOut.sDesc &= "Длина прибора: " & CType(uIn.iLength, String) & ", стандартная" & vbNewLine
        End If
        uOut.sDesc &= "Цвет: 101, стандартный" & vbNewLine

        ' Описание подключения
        uOut.sDesc &= "Подключение: " & uIn.sConnection

        ' Стандартное подключение
        Select Case uIn.sConnection
                ' Верхнее подключение нестандартное, двухтрубное, левое
            Case "30"
                uOut.sDesc &= ", нестандартное, верхнее левое"
                ' Верхнее подключение нестандартное, двухтрубное, правое
            Case "60"
                uOut.sDesc &= ", нестандартное, верхнее правое"
                ' Без верхнего подключения (проходной)
            Case "00"
                ' "00" is described as having no connection and no holes in the side panels, and
                ' no surcharge is charged for it.
                uOut.sDesc &= " (т.е. отсутствует), без отверстий в боковых панелях кожуха"
            Case Else
                uOut.sDesc &= ", стандартное"
        End Select
        uOut.sDesc &= vbNewLine

        If uIn.bNS Then
            uOut.sDesc &= "Теплообменник: нестандартный, проходной" & vbNewLine
        End If
        ' Добавляем разделительную строку
        uOut.sDesc &= CALC_METHOD

        ' Built while the substituted length is still in uIn.iLength.
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Восстанавливаем значение длины
        uIn.iLength = iCurLength
        ' Считываем из базы цену прибора по сгенерированному коду
        With FindAccessDBCode(uOut.sBaseCode)
            ' A record with no name stops pricing and returns False.
            If .sName = Nothing Then
                ' Не нашли модель в базе, поэтому прекращаем вычисления
                Return False
            Else
                ' Заполняем стандартные поля прибора
                uOut.sBaseName = .sName
                uOut.dBasePrice = .dPrice
                uOut.dPrice = .dFullPrice
                uOut.dBasePower = .dPower
                uOut.dNValue = .dNValue
                uOut.dWeight = .dWeight
            End If
            ' Вычисление наценки
            If Not bStandardLength Then
                uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. К рассчитанной цене прибора будет применена специальная наценка. Информация о величине наценки доступна только по запросу на заводе."
            End If
            ' Заполняем описание
            uOut.sDesc &= CALC_SOURCE_PRICE & Format(.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
        End With

        ' Определяем увеличение цены из-за различий типа подключения
        iStep = 2
        ' Only the top connections add a surcharge; "00" and the standard connection skip this
        ' block.
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            Dim sCalcCode As String = Nothing
            Select Case uIn.iHeight
                Case 30
                    ' At heights 30 and 40 left ("30") and right ("60") have different codes,
                    ' ending 02 and 01; for example height 40 with "60" uses "50900.1300301".
                    If uIn.sConnection = "30" Then
                        sCalcCode = "50900.1300102"
                    ElseIf uIn.sConnection = "60" Then
                        sCalcCode = "50900.1300101"
                    End If
                Case 40
                    If uIn.sConnection = "30" Then
                        sCalcCode = "50900.1300302"
                    ElseIf uIn.sConnection = "60" Then
                        sCalcCode = "50900.1300301"
                    End If
                ' From height 50 up, one code per height serves both sides; height 20 matches no
                ' case, so sCalcCode stays Nothing.
                Case 50 : sCalcCode = "50900.1300500"
                Case 60 : sCalcCode = "50900.1300700"
                Case 70 : sCalcCode = "50900.1300900"
                Case 90 : sCalcCode = "50900.1301100"
            End Select
            With FindAccessDBCode(sCalcCode)
                If .sName = Nothing Then
                    Return False
                Else
                    uOut.dBasePrice += .dPrice
                    uOut.dPrice += .dFullPrice
                    uOut.dWeight += .dWeight
                End If
                ' Заполняем описание
                uOut.sDesc &= iStep.ToString & ") " & "Доплата за верхнее подключение. Код: " &
                sCalcCode & ", цена: " & CType(.dFullPrice, String) & " €." & vbNewLine
                iStep += 1
            End With
        End If

        ' Теплообменник
        If Not Calculate_NS(uIn, uOut, iStep) Then
            ' A False from the heat exchanger step stops pricing.
            Return False
        End If

        ' Округление до десятых
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Rounds after all surcharges; the step number follows the last one written.
        uOut.sDesc &= iStep.ToString & ") Округление до десятых." & vbNewLine
        ' Добавляем закрывающую строку
        uOut.sDesc &= CALC_LINE
        ' Добавляем итоговую цену
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The name gets the non-standard suffix for a non-standard length or NS, but not for the
        ' connection choice.
        If bStandardLength And (uIn.bNS = False) Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        ' Заполняем группы Lotus
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        ' Reached only when all lookups succeeded.
        Return True
    End Function
End Class
