''' <summary>
''' Heat exchanger for Knockonwood. Its codes carry no color, there is no length substitution, and
''' pricing adds a pass-through (NS) step.
''' </summary>
Public Class csKnockonwoodHE
    Inherits csRendario

    Public Sub New()

    End Sub

    Public Overrides Sub Initialize()
        'инициализация
        Info = Nothing
        ' Both records are cleared before filling; fields not set below keep their defaults.
        LotusInfo = Nothing

        '/////////////////////////////////////////////////////////////////
        '/////////////////  ЗАПОЛНЯЕМ ИНФУ В КЛАССЕ  /////////////////////
        Info.sName = "Knockonwood Heat Exchanger"
        ' The leading space is needed because Calculate_All puts "Теплообменник" or "Проходной
        ' теплообменник" directly in front of this text.
        Info.sFullName = " для Rendario Knockonwood"
        ' The prefix already ends in "0.", so no color digit and no color enter this code.
        Info.sPrefix = "HKNW0."
        Info.bPossibleNS = True  'проходные бывают
        '/////////////////////////////////////////////////////////////////

        '///////////////////////////  типовые радиаторы  /////////////////
        ReDim Info.uDimensionType(4)

        '//////////////  заполняем доступные типы радиаторов  ////////////
        Info.uDimensionType(0).sType = "10"
        ' Types are listed one by one because Make_Code appends uIn.sType whole rather than its
        ' first two characters.
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "06"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"

        '/////  заполняем типовые высоты и доступные длины  //////////////
        For j = 0 To UBound(Info.uDimensionType)
            ' Same heights and lengths as the Knockonwood casing table; height 80 again stops at
            ' 120.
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

    Public Overrides Function Make_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ПОЛНЫЙ код прибора по входным данным
        Make_Code = Info.sPrefix  'префикс базовый
        Make_Code += Format(uIn.iHeight, RENDARIO_000)  'высота
        Make_Code += Format(uIn.iLength, RENDARIO_000)  'длина
        ' Example: type "11" gives "HKNW0." + height + length + "11", with "/NS" after it for a
        ' pass-through unit.
        Make_Code += uIn.sType  'тип

        If uIn.bNS = True Then  'заполняем флаг не стандарт (обязательно в конце ставить)
            Make_Code += "/NS"
        End If
    End Function

    ''' <summary>
    ''' "/NS" appears only in the full code. The search code leaves it out, so pass-through and
    ''' ordinary units share one database row.
    ''' </summary>
    Public Overrides Function Make_Search_Code(uIn As IN_PRODUCT_DESC) As String
        'процедура возвращает ищущий (базовый) код по входным данным
        Make_Search_Code = Info.sPrefix  'префикс базовый
        Make_Search_Code += Format(uIn.iHeight, RENDARIO_000)  'высота
        Make_Search_Code += Format(uIn.iLength, RENDARIO_000)  'длина
        Make_Search_Code += uIn.sType  'тип
    End Function

    ''' <summary>
    ''' No length check happens here. The requested length goes straight into the search code, and a
    ''' length without a database row ends in False at the lookup.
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

        '//////////////  ВЫВОД ОСНОВНОЙ ИНФЫ В ОПИСАНИЕ  ////////////////////////
        uOut.sDesc = uOut.sDesc + "Наименование: " + Info.sName + vbNewLine
        If uIn.bNS = False Then
            uOut.sDesc = uOut.sDesc + "Тип: " + uIn.sType + "" + vbNewLine
        Else
            uOut.sDesc = uOut.sDesc + "Тип: " + uIn.sType + ", проходной" + vbNewLine
        End If
        uOut.sDesc = uOut.sDesc + "Высота: " + CStr(uIn.iHeight) + vbNewLine
        uOut.sDesc = uOut.sDesc + "Длина: " + CStr(uIn.iLength) + vbNewLine

        'добавляем строки расчета
        uOut.sDesc = uOut.sDesc + CALC_METHOD
        '//////////////////////////////////////////////////////////////////////////

        '////////////////  ПОЛУЧАЕМ БАЗОВУЮ ИНФУ ИЗ БД  ///////////////////////////
        'получаем базовый код сразу и проверяем, есть ли в БД
        uOut.sBaseCode = Make_Search_Code(uIn)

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

        '////////////////  ДОБАВЛЯЕМ В ОПИСАНИЕ  ///////////////////////////////////
        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(dbtmpFields.dFullPrice, RENDARIO_ROUND) + " €." + vbNewLine
        ' iIterator is handed to Calculate_NS before the rounding line prints it, so any steps
        ' Calculate_NS writes come before the rounding step. A False from Calculate_NS returns
        ' False with the database values already in uOut. Rounding runs after that call, so it
        ' applies to whatever price uOut then holds.
        Dim iIterator As Integer = 2
        '//////////////////////////////////////////////////////////////////////////

        '////////////////  !!!!!  ПРОВЕРЯЕМ НЕ ПРОХОДНОЙ ЛИ ПРИБОР  //////////////
        If Calculate_NS(uIn, uOut, iIterator) = False Then Exit Function
        '//////////////////////////////////////////////////////////////////////////

        '////////////////  ОКРУГЛЕНИЕ ИТОГА ДО ДЕСЯТЫХ  ////////////////////////////
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Rounded to one decimal with halves away from zero: 123.25 becomes 123.3.
        uOut.sDesc = uOut.sDesc + iIterator.ToString + ") Округление до десятых." + vbNewLine

        '///////////////////////  ВЫВОД ИТОГА В ОПИСАНИЕ  //////////////////////////
        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO
        '//////////////////////////////////////////////////////////////////////////

        '////////////  СОХРАНЯЕМ ПОЛНОЕ ИМЯ ИЗДЕЛИЯ В ВЫХОДНОЙ СТРУКТУРЕ  /////////
        If uIn.bNS = False Then
            uOut.sName = "Теплообменник" + Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" + Info.sFullName
        End If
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
