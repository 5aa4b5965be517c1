''' <summary>
''' Wooden casing for Knockonwood radiators. It fills the size tables, builds the product codes and
''' prices a casing from a database row. When the requested length is not standard, a standard
''' length is substituted for the lookup.
''' </summary>
Public Class csKnockonwoodCasing
    Inherits csRendario

    ''' <summary>
    ''' Nothing is set here. Make_Code and Calculate_All read Info, which only Initialize fills, so
    ''' Initialize has to run first.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Overrides Sub Initialize()
        'инициализация
        Info = Nothing
        ' Both records are cleared before filling, so fields not assigned below stay at their
        ' defaults instead of keeping earlier values.
        LotusInfo = Nothing

        '/////////////////////////////////////////////////////////////////
        '/////////////////  ЗАПОЛНЯЕМ ИНФУ В КЛАССЕ  /////////////////////
        Info.sName = "Knockonwood Casing"
        Info.sFullName = "Кожух для радиатора Rendario Knockonwood"
        Info.sPrefix = "CKNW"
        '/////////////////////////////////////////////////////////////////

        '//////////////  стандартные цвета  ///////////////////////////////
        ReDim Info.sColor(8)
        Info.sColor(0) = "700"
        Info.sColor(1) = "720"
        Info.sColor(2) = "760"
        Info.sColor(3) = "740"
        Info.sColor(4) = "701"
        Info.sColor(5) = "721"
        Info.sColor(6) = "710"
        Info.sColor(7) = "702"
        Info.sColor(8) = "780"
        '/////////////////////////////////////////////////////////////////

        '///////////////////////  стандартные расцветки  ////////////////
        With Info
            ' Only these four colors give the code digit "0"; every other color gives "1".
            ' Calculate_All repeats the same test for the "первая"/"вторая" category, so both
            ' places follow this list.
            .sStandartColors = New String() {"700", "720", "760", "740"}
        End With
        '/////////////////////////////////////////////////////////////////

        '///////////////////////////  типовые радиаторы  /////////////////
        ReDim Info.uDimensionType(2)

        '//////////////  заполняем доступные типы радиаторов  ////////////
        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10/11"
        Info.uDimensionType(2).sType = "15/16"
        '/////////////////////////////////////////////////////////////////

        '/////  заполняем типовые высоты и доступные длины  //////////////
        For j = 0 To UBound(Info.uDimensionType)
            ' Every type gets the same three heights. Height 80 (index 2) gets a shorter length
            ' list than 30 and 55.
            ReDim Info.uDimensionType(j).uHeight(2)
            Info.uDimensionType(j).uHeight(0).iHeight = 30
            Info.uDimensionType(j).uHeight(1).iHeight = 55
            Info.uDimensionType(j).uHeight(2).iHeight = 80

            For i = 0 To 1
                ReDim Info.uDimensionType(j).uHeight(i).iLength(6)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 60
                Info.uDimensionType(j).uHeight(i).iLength(1) = 80
                Info.uDimensionType(j).uHeight(i).iLength(2) = 100
                Info.uDimensionType(j).uHeight(i).iLength(3) = 120
                Info.uDimensionType(j).uHeight(i).iLength(4) = 140
                Info.uDimensionType(j).uHeight(i).iLength(5) = 180
                Info.uDimensionType(j).uHeight(i).iLength(6) = 220
            Next

            ' Height 80 stops at 120, which is why Calculate_All only accepts 60 to 120 for it.
            ReDim Info.uDimensionType(j).uHeight(2).iLength(3)
            Info.uDimensionType(j).uHeight(2).iLength(0) = 60
            Info.uDimensionType(j).uHeight(2).iLength(1) = 80
            Info.uDimensionType(j).uHeight(2).iLength(2) = 100
            Info.uDimensionType(j).uHeight(2).iLength(3) = 120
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
    ''' Layout: prefix, color digit, ".", height and length through RENDARIO_000, first two characters
    ''' of the type, ".", color. Example: type "10/11" with color "720" gives "CKNW0." + height +
    ''' length + "10.720".
    ''' </summary>
    Public Overrides Function Make_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ПОЛНЫЙ код прибора по входным данным
        Make_Code = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Code += "0"
        Else
            Make_Code += "1"
        End If

        Make_Code += "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Code += Format(uIn.iLength, RENDARIO_000)
        ' Left keeps two characters, so "10/11" and "15/16" enter the code as "10" and "15", and
        ' "06" stays "06".
        Make_Code += Left(uIn.sType, 2)

        Make_Code += "." + uIn.sColor
    End Function

    ''' <summary>
    ''' Same as Make_Code without the trailing color. Every color of one category (digit 0 or 1)
    ''' therefore looks up the same database row.
    ''' </summary>
    Public Overrides Function Make_Search_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ищущий (базовый) код по входным данным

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
    ''' whatever code and description were written before the exit.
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

        ' Non-standard lengths are priced from a standard one. From 60 to 220, the shortest and
        ' longest listed for heights 30 and 55 in Initialize, Find_Max_Closer_Length supplies that
        ' length; outside this range the function returns False.
        If bStandartLength = False Then
            '/////  НЕТ НА СКЛАДЕ - ДЕЛАЕМ ПОДМЕНУ ДЛИНЫ, А ПОЗЫ ДЕЛАЕМ РАНЬШЕ
            'проверяем является ли заданная длина нестандартной
            If iBackupLength >= 60 AndAlso iBackupLength <= 220 Then
                Select Case uIn.iHeight
                    Case 30, 55
                        '/////////////////////////////////////
                        iCalcLength = Find_Max_Closer_Length(uIn.iHeight, iBackupLength)
                    Case 80
                        ' Height 80 only has lengths 60 to 120, so a longer casing at this height
                        ' is rejected.
                        If iBackupLength >= 60 AndAlso iBackupLength <= 120 Then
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

            ' The substituted length stays in uIn only until the search code is built; the
            ' requested length is put back right after that.
            uIn.iLength = iCalcLength
        Else
            uOut.sDesc = uOut.sDesc + "Длина кожуха: " + CStr(uIn.iLength) + ", стандартная" + vbNewLine
        End If
        '//////////////////////////////////////////////////////////////////////////

        '//////////////  ОПРЕДЕЛЯЕМ ЦВЕТ И ТИП КОЖУХА /////////////////////////////
        uOut.sDesc = uOut.sDesc + "Деревянный кожух: " + uIn.sColor + ", категория - "

        ' Same standard-color test as Make_Code, so the category printed here always matches the
        ' code digit.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + "первая"
        Else
            uOut.sDesc = uOut.sDesc + "вторая"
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
        ' A missing name means the base code is not in the database. The function then returns
        ' False with the price fields of uOut untouched.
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
        ' dPrice is the database full price as it stands. The 430.00 € surcharge note above
        ' changes only the text, not dPrice.
        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(dbtmpFields.dFullPrice, RENDARIO_ROUND) + " €." + vbNewLine

        ' Numbering of the calculation steps in the description continues from 2.
        Dim iIterator As Integer = 2

        '//////////////////////////////////////////////////////////////////////////

        '////////////////  ОКРУГЛЕНИЕ ИТОГА ДО ДЕСЯТЫХ  ////////////////////////////
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The price above is rounded to one decimal with halves away from zero: 123.25 becomes
        ' 123.3, where banker's rounding would give 123.2.
        uOut.sDesc = uOut.sDesc + iIterator.ToString + ") Округление до десятых." + vbNewLine

        '///////////////////////  ВЫВОД ИТОГА В ОПИСАНИЕ  //////////////////////////
        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO
        '//////////////////////////////////////////////////////////////////////////

        '////////////  СОХРАНЯЕМ ПОЛНОЕ ИМЯ ИЗДЕЛИЯ В ВЫХОДНОЙ СТРУКТУРЕ  /////////
        uOut.sName = Info.sFullName
        '//////////////////////////////////////////////////////////////////////////

        '/////////////// ГРУППА В ЛОТУСЕ И СКИДКА //////////////////////////////
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        '//////////////////////////////////////////////////////////////////////////

        '////////////////////  ЗАВЕРШЕНИЕ ФУНКЦИИ  ////////////////////////////////
        Calculate_All = True
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////
        '////////////////////////////////////////////////////////////////////////////////////

    End Function

End Class
