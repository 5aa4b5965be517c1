''' <summary>
''' Linea Plus wall casing. It uses the same code layout and length substitution as the Knockonwood
''' casing, with a wider size table, a standard/non-standard color split and an extra 20x/30x step
''' in pricing.
''' </summary>
Public Class csLineaPlusCasing
    Inherits csRendario

    ''' <summary>
    ''' Nothing is set here; Make_Code and Calculate_All depend on Info filled by Initialize.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Overrides Sub Initialize()
        'инициализация
        Info = Nothing
        ' Both records are cleared before filling; fields not set below keep their defaults.
        LotusInfo = Nothing

        '/////////////////////////////////////////////////////////////////
        '/////////////////  ЗАПОЛНЯЕМ ИНФУ В КЛАССЕ  /////////////////////
        Info.sName = "Linea Plus Wall Casing"
        Info.sFullName = "Кожух для радиатора Rendario Linea Plus Wall"
        Info.sPrefix = "CLIW"
        Info.bPossibleDifferentLength = True
        '/////////////////////////////////////////////////////////////////

        '//////////////  стандартные цвета  ///////////////////////////////
        Info.sColor = RENDARIO_ALL_COLORS
        '/////////////////////////////////////////////////////////////////

        '///////////////////////  стандартные расцветки  ////////////////
        With Info
            ' Only "001" and "133" give code digit "0" and "стандартный" in the description. Every
            ' other color, including the rest of RENDARIO_ALL_COLORS, gives "1".
            .sStandartColors = New String() {"001", "133"}
        End With
        '/////////////////////////////////////////////////////////////////

        '///////////////////////////  типовые радиаторы  /////////////////
        ReDim Info.uDimensionType(2)

        '//////////////  заполняем доступные типы радиаторов  ////////////
        Info.uDimensionType(0).sType = "10/11"
        Info.uDimensionType(1).sType = "15/16"
        Info.uDimensionType(2).sType = "20/21"
        '/////////////////////////////////////////////////////////////////

        '/////  заполняем типовые высоты и доступные длины  //////////////
        For j = 0 To 2
            ReDim Info.uDimensionType(j).uHeight(4)
            Info.uDimensionType(j).uHeight(0).iHeight = 20
            Info.uDimensionType(j).uHeight(1).iHeight = 35
            Info.uDimensionType(j).uHeight(2).iHeight = 50
            Info.uDimensionType(j).uHeight(3).iHeight = 65
            Info.uDimensionType(j).uHeight(4).iHeight = 95

            ' Heights 20 to 65 (indexes 0 to 3) share sixteen lengths, 50 to 280.
            For i = 0 To 3
                ReDim Info.uDimensionType(j).uHeight(i).iLength(15)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 50
                Info.uDimensionType(j).uHeight(i).iLength(1) = 60
                Info.uDimensionType(j).uHeight(i).iLength(2) = 70
                Info.uDimensionType(j).uHeight(i).iLength(3) = 80
                Info.uDimensionType(j).uHeight(i).iLength(4) = 90
                Info.uDimensionType(j).uHeight(i).iLength(5) = 100
                Info.uDimensionType(j).uHeight(i).iLength(6) = 110
                Info.uDimensionType(j).uHeight(i).iLength(7) = 120
                Info.uDimensionType(j).uHeight(i).iLength(8) = 140
                Info.uDimensionType(j).uHeight(i).iLength(9) = 160
                Info.uDimensionType(j).uHeight(i).iLength(10) = 180
                Info.uDimensionType(j).uHeight(i).iLength(11) = 200
                Info.uDimensionType(j).uHeight(i).iLength(12) = 220
                Info.uDimensionType(j).uHeight(i).iLength(13) = 240
                Info.uDimensionType(j).uHeight(i).iLength(14) = 260
                Info.uDimensionType(j).uHeight(i).iLength(15) = 280
            Next

            ' Height 95 gets eight lengths, 60 to 140, matching the range Calculate_All accepts
            ' for it.
            ReDim Info.uDimensionType(j).uHeight(4).iLength(7)
            Info.uDimensionType(j).uHeight(4).iLength(0) = 60
            Info.uDimensionType(j).uHeight(4).iLength(1) = 70
            Info.uDimensionType(j).uHeight(4).iLength(2) = 80
            Info.uDimensionType(j).uHeight(4).iLength(3) = 90
            Info.uDimensionType(j).uHeight(4).iLength(4) = 100
            Info.uDimensionType(j).uHeight(4).iLength(5) = 110
            Info.uDimensionType(j).uHeight(4).iLength(6) = 120
            Info.uDimensionType(j).uHeight(4).iLength(7) = 140
        Next
        '/////////////////////////////////////////////////////////////////
        '/////////////////////////////////////////////////////////////////

        '////////////////////////////////////////////////////////////////////////
        '//////////////  ЗАПОЛНЯЕМ ИНФУ ПО ГРУППАМ И СКИДКАМ  //////////////////
        LotusInfo.sGroup = "Радиаторы RENDARIO" 'группа в лотусе
        LotusInfo.sDiscount = "Радиаторы RENDARIO" 'от какого прайса считать скидки 
        '////////////////////////////////////////////////////////////////////////

    End Sub

    ''' <summary>
    ''' Layout: prefix, color digit, ".", height and length through RENDARIO_000, first two type
    ''' characters, ".", color. Example: type "15/16" with color "133" gives "CLIW0." + height +
    ''' length + "15.133".
    ''' </summary>
    Public Overrides Function Make_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ПОЛНЫЙ код прибора по входным данным
        'CLIW0350160.10.133
        Make_Code = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Code += "0"
        Else
            Make_Code += "1"
        End If

        Make_Code += "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Code += Format(uIn.iLength, RENDARIO_000)
        Make_Code += Left(uIn.sType, 2)

        Make_Code += "." + uIn.sColor
    End Function

    ''' <summary>
    ''' Full code without the trailing color. "001" and "133" therefore share one database row, and
    ''' all other colors share the row with digit "1".
    ''' </summary>
    Public Overrides Function Make_Search_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ищущий (базовый) код по входным данным
        'C[LI.].0[3560].1[0]60[80/90/100/120/140](10/11).[001][021]
        'CLIW0350160.01.001
        'C - имя компании
        'LI.W - тип прибора
        '0350 - высота в mm (0350)
        '160 - длина в см
        '01 - код цвета (0-000)
        '1 - тип подключения (1-10/11)

        Make_Search_Code = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Search_Code += "0"
        Else
            Make_Search_Code += "1"
        End If

        Make_Search_Code += "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code += Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code += Left(uIn.sType, 2)
    End Function

    ''' <summary>
    ''' Calculate_All starts as False and stays False on every early exit. uOut is ByRef and keeps
    ''' the code and description written up to that point.
    ''' </summary>
    Public Overrides Function Calculate_All(uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////  НАЧАЛО ФУНКЦИИ РАСЧЕТА  /////////////////////////////////////
        Calculate_All = Nothing

        '/////////////////  ПОЛНЫЙ КОД ПРИБОРА И ОПИСАНИЕ  /////////////////////////
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." + vbNewLine
        uOut.sDesc = uOut.sDesc + "Код: " + uOut.sCode + vbNewLine
        '//////////////////////////////////////////////////////////////////////////

        '/////////////////  ПОДХОДИТ ЛИ ИЗДЕЛИЕ ПО ДЛИНЕ  /////////////////////////
        uOut.sDesc = uOut.sDesc + "Наименование: " + Info.sName + vbNewLine
        uOut.sDesc = uOut.sDesc + "Тип прибора: " + uIn.sType + "" + vbNewLine
        uOut.sDesc = uOut.sDesc + "Высота прибора: " + CStr(uIn.iHeight) + vbNewLine

        Dim bStandartLength As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)

        'бэкап исходной длины (она может потребоваться)
        Dim iBackupLength As Integer = uIn.iLength
        Dim iCalcLength As Integer

        ' Non-standard lengths from 50 to 280 (the first and last for heights 20 to 65) are priced
        ' from the length Find_Max_Closer_Length returns. Outside that range the function returns
        ' False.
        If bStandartLength = False Then
            '/////  НЕТ НА СКЛАДЕ - ДЕЛАЕМ ПОДМЕНУ ДЛИНЫ, А ПОЗЫ ДЕЛАЕМ РАНЬШЕ
            'проверяем является ли заданная длина нестандартной
            If iBackupLength >= 50 AndAlso iBackupLength <= 280 Then
                Select Case uIn.iHeight
                    Case 20, 35, 50, 65
                        '/////////////////////////////////////
                        iCalcLength = Find_Max_Closer_Length(uIn.iHeight, iBackupLength)
                    Case 95
                        ' Height 95 only has lengths 60 to 140, so longer or shorter casings at
                        ' this height are rejected.
                        If iBackupLength >= 60 AndAlso iBackupLength <= 140 Then
                            '/////////////////////////////////////
                            iCalcLength = Find_Max_Closer_Length(uIn.iHeight, iBackupLength)
                        Else
                            Exit Function
                        End If
                End Select
            Else
                'ошибка длины - не найдено ни по коду, ни в других местах в таком случае
                Exit Function
            End If
            '////////////////

            'добавляем строки вывода оригинальной длины
            uOut.sDesc = uOut.sDesc + "Длина кожуха: " + CStr(uIn.iLength) + ", нестандартная" + vbNewLine
            uOut.sDesc = uOut.sDesc + "Длина кожуха, используемая для вычислений: " + CStr(iCalcLength) + vbNewLine

            ' The substituted length stays in uIn only until the search code is built. The
            ' requested length is restored right after, so Calculate_20x_30x later receives the
            ' input length.
            uIn.iLength = iCalcLength
        Else
            uOut.sDesc = uOut.sDesc + "Длина кожуха: " + CStr(uIn.iLength) + ", стандартная" + vbNewLine
        End If
        '//////////////////////////////////////////////////////////////////////////

        '//////////////  ОПРЕДЕЛЯЕМ ЦВЕТ И ТИП КОЖУХА /////////////////////////////
        uOut.sDesc = uOut.sDesc + "Цвет: " + uIn.sColor + ", "

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + "стандартный"
        Else
            uOut.sDesc = uOut.sDesc + "нестандартный"
        End If
        uOut.sDesc = uOut.sDesc + vbNewLine

        'добавляем строки расчета
        uOut.sDesc = uOut.sDesc + CALC_METHOD
        '//////////////////////////////////////////////////////////////////////////

        '////////////////  ПОЛУЧАЕМ БАЗОВУЮ ИНФУ ИЗ БД  ///////////////////////////
        'получаем базовый код сразу и проверяем, есть ли в БД
        uOut.sBaseCode = Make_Search_Code(uIn)

        '///////////////////////////////////////////
        '////// меняем на оригинальную длину, т.к. это начальные данные
        uIn.iLength = iBackupLength
        '///////////////////////////////////////////

        'получаем инфу о новом приборе по коду
        Dim dbtmpFields As DBFields = FindAccessDBCode(uOut.sBaseCode)
        ' If the base code is not found, the function returns False; uOut keeps only the code and
        ' description built so far.
        If dbtmpFields.sName = Nothing Then Exit Function  'выходим если не нашли базовый код в базе

        'переносим инфу из дб в выходной класс
        uOut.sBaseName = dbtmpFields.sName
        uOut.dBasePrice = dbtmpFields.dPrice
        uOut.dPrice = dbtmpFields.dFullPrice
        uOut.dBasePower = dbtmpFields.dPower
        uOut.dNValue = dbtmpFields.dNValue
        uOut.dWeight = dbtmpFields.dWeight
        '//////////////////////////////////////////////////////////////////////////

        '////////////////  ДОПИСЫВАЕМ В ОПИСАНИЕ  /////////////////////////////////
        'если длина нестандарт - нужно об этом написать
        If bStandartLength = False Then uOut.sDesc = uOut.sDesc + vbNewLine + "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." + vbNewLine + vbNewLine
        ' dPrice is the database full price here. The surcharge note above changes only the text.
        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(dbtmpFields.dFullPrice, RENDARIO_ROUND) + " €." + vbNewLine

        ' iIterator is handed to Calculate_20x_30x before the rounding line prints it. A False
        ' from that call returns False with the database values already in uOut. Rounding runs
        ' afterwards, so it applies to the price left by that step.
        Dim iIterator As Integer = 2

        '////////////////////////////////////////////////////////////////////////////////
        '////////////////  ПРОВЕРЯЕМ УСЛОВИЯ ДЛЯ 20Х И 30Х  /////////////////////////
        If Calculate_20x_30x(uIn, uOut, iIterator) = False Then Exit Function
        '////////////////////////////////////////////////////////////////////////////////

        '////////////////  ОКРУГЛЕНИЕ ИТОГА ДО ДЕСЯТЫХ  ////////////////////////////
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The price above is rounded to one decimal with halves away from zero: 123.25 becomes
        ' 123.3.
        uOut.sDesc = uOut.sDesc + iIterator.ToString + ") Округление до десятых." + vbNewLine

        '///////////////////////  ВЫВОД ИТОГА В ОПИСАНИЕ  //////////////////////////
        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO
        '//////////////////////////////////////////////////////////////////////////

        '////////////  СОХРАНЯЕМ ПОЛНОЕ ИМЯ ИЗДЕЛИЯ В ВЫХОДНОЙ СТРУКТУРЕ  /////////
        If bStandartLength = True Then
            ' A non-standard length also shows in the product name, not only in the description.
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName + " (нестандартный)"
        End If

        '//////////////////////////////////////////////////////////////////////////

        '/////////////// ГРУППА В ЛОТУСЕ И СКИДКА /////////////////
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        '//////////////////////////////////////////////////////////

        '////////////////////  ЗАВЕРШЕНИЕ ФУНКЦИИ  ////////////////////////////////
        Calculate_All = True
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////

    End Function

End Class
