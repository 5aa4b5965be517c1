''' <summary>
''' Defines three product kinds (a Strada heat exchanger, a Tempo free-standing casing and a Tempo
''' FS heat exchanger). Each one fills a table of allowed types, heights and lengths in Initialize,
''' builds article codes and prices one configured item. Calculate_All links the parts: it builds
''' the full code with Make_Code and writes a numbered explanation into uOut.sDesc. It then builds a
''' shorter code with Make_Search_Code, looks it up through modDBs.FindAccessDBCode and copies the
''' record's price, power, weight and name into uOut. Extra step routines may then change
''' uOut.dPrice before it is rounded to one decimal and the group fields are copied from LotusInfo.
''' Initialize must run first, because the code builders read Info.
''' </summary>
Public Class csStradaHE : Inherits csRendario
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Replaces Info and LotusInfo with new instances, so a repeated call discards any earlier
    ''' table. The dimension table is nested: each type holds its heights, and each height holds its
    ''' own list of allowed lengths.
    ''' </summary>
    Public Overrides Sub Initialize()
        'Основные
        Me.Info = New csRendario.PRODUCT_DESC()
        Me.LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Strada Heat Exchanger"
        Info.sFullName = " для Rendario Strada"
        Info.sPrefix = "HSTW0."
        Info.bPossibleNS = True
        'Размеры
        ReDim Info.uDimensionType(6)
        ' The ReDim above uses upper bound 6, which gives seven slots (indices 0 to 6), one for
        ' each type string set here.
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "06"
        Info.uDimensionType(4).sType = "11"
        Info.uDimensionType(5).sType = "16"
        Info.uDimensionType(6).sType = "21"

        ' Every type gets the same heights. Indices 0 to 3 share one 14-value length list, while
        ' index 4 (height 95) gets a shorter 8-value list that is filled after the inner loop.
        For j = 0 To UBound(Info.uDimensionType) Step 1
            ' Upper bound 4 gives five heights, but only the first four are given values here. The
            ' fifth is set after the inner loop because its length list differs.
            ReDim Info.uDimensionType(j).uHeight(4)
            Info.uDimensionType(j).uHeight(0).iHeight = 20
            Info.uDimensionType(j).uHeight(1).iHeight = 35
            Info.uDimensionType(j).uHeight(2).iHeight = 50
            Info.uDimensionType(j).uHeight(3).iHeight = 65

            For k = 0 To 3 Step 1
                ' Upper bound 13 gives 14 lengths from 50 to 280: steps of 10 up to 120, then
                ' steps of 20 up to 200, then steps of 40.
                ReDim Info.uDimensionType(j).uHeight(k).iLength(13)
                Info.uDimensionType(j).uHeight(k).iLength(0) = 50
                Info.uDimensionType(j).uHeight(k).iLength(1) = 60
                Info.uDimensionType(j).uHeight(k).iLength(2) = 70
                Info.uDimensionType(j).uHeight(k).iLength(3) = 80
                Info.uDimensionType(j).uHeight(k).iLength(4) = 90
                Info.uDimensionType(j).uHeight(k).iLength(5) = 100
                Info.uDimensionType(j).uHeight(k).iLength(6) = 110
                Info.uDimensionType(j).uHeight(k).iLength(7) = 120
                Info.uDimensionType(j).uHeight(k).iLength(8) = 140
                Info.uDimensionType(j).uHeight(k).iLength(9) = 160
                Info.uDimensionType(j).uHeight(k).iLength(10) = 180
                Info.uDimensionType(j).uHeight(k).iLength(11) = 200
                Info.uDimensionType(j).uHeight(k).iLength(12) = 240
                Info.uDimensionType(j).uHeight(k).iLength(13) = 280
            Next

            ' Height 95 allows only lengths 60 to 140, so a request such as 95 x 50 or 95 x 160
            ' has no entry in the table.
            Info.uDimensionType(j).uHeight(4).iHeight = 95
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

        'Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Создается код радиатора Rendario. Применяется, если заранее известно, что код правильный!
    ''' </summary>
    ''' <param name="uIn">Структура входных данных</param>
    ''' <returns>Код радиатора Rendario</returns>
    ''' <remarks>Применяется, если заранее известно, что код правильный!</remarks>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' The code is the prefix, then height and length each formatted with RENDARIO_000, then
        ' the type string. For example, height 50, length 100 and type "21" give "HSTW0." followed
        ' by the two formatted numbers and "21".
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
        ' Only the full code gets the "/NS" suffix. Make_Search_Code stops before it, so the NS
        ' and plain variants resolve to the same database record.
        If uIn.bNS Then Make_Code = Make_Code & "/NS"
    End Function

    ''' <summary>
    ''' Создается код для поиска в Базе Данных (без NS).
    ''' </summary>
    ''' <param name="uIn">Входная структура сведений о продукте</param>
    ''' <returns>Код для Базы Данных</returns>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' This must match the first four parts of Make_Code exactly, because Calculate_All finds
        ' the price record by this string.
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType
    End Function

    ''' <summary>
    ''' Рассчитывается цена продукта в соответствии с спецификацией.
    ''' </summary>
    ''' <param name="uIn">Входная структура, содержащая сведения о продукте, для которого рассчитывается цена.</param>
    ''' <param name="uOut">Выходная структура, в которую помещаются все рассчитанные данные.</param>
    ''' <returns>False - в случае ошибки. True - выходная структура заполнена.</returns>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean

        'Формируем код изделия
        uOut.sCode = Me.Make_Code(uIn)

        'Формируем текст расчета цены
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        ' The NS flag changes only the wording of the type line here. The product name at the end
        ' also switches on it.
        If uIn.bNS = False Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Высота: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина: " & uIn.iLength & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        'Получаем код для Базы Данных
        uOut.sBaseCode = Me.Make_Search_Code(uIn)

        'Находим этот продукт в Базе Данных
        Dim uDB As modDBs.DBFields = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' FindAccessDBCode reports a miss as a record whose sName is Nothing. Returning here
        ' leaves uOut with the code and description filled but no prices.
        If uDB.sName = Nothing Then Return False 'Не получилось найти изделие
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        ' uOut.dPrice starts from the record's full price, not from dBasePrice. Later steps add to
        ' this value, and the rounding works on it.
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Step numbering in sDesc continues from 2, and iStep is handed to Calculate_NS before the
        ' rounding line uses it.
        Dim iStep As Integer = 2

        'Калькулируем конечную цену в зависимости от параметров NS
        If Calculate_NS(uIn, uOut, iStep) = False Then Return False

        'Округляем по правилам
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding just above uses AwayFromZero, so 12.25 becomes 12.3, where the default
        ' to-even rule would give 12.2. This line is labelled with whatever value iStep holds
        ' after Calculate_NS.
        uOut.sDesc = uOut.sDesc & iStep.ToString & ") Округление до десятых." & vbCrLf

        'Подводим итог
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The product name depends only on bNS: "Теплообменник" or "Проходной теплообменник",
        ' followed by Info.sFullName, which begins with a space.
        If uIn.bNS = False Then
            uOut.sName = "Теплообменник" & Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" & Info.sFullName
        End If
        ' Group and discount come from LotusInfo as set in Initialize, not from the database
        ' record.
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        'Успешный возврат
        Return True
    End Function
End Class

''' <summary>
''' Prices a casing from the table of its nearest standard length. It offers one colour and no NS
''' variant.
''' </summary>
Public Class csTempoFSCasing : Inherits csRendario
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Like the other products, this rebuilds Info and LotusInfo from scratch on each call.
    ''' </summary>
    Public Overrides Sub Initialize()
        'Основные
        Me.Info = New csRendario.PRODUCT_DESC()
        Me.LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Tempo Free-standing Casing"
        Info.sFullName = "Кожух для радиатора Rendario Tempo Free-standing"
        Info.sPrefix = "CTEF"
        Info.bPossibleDifferentLength = False
        ' The only colour is "101", and the list of standard colours is set to the same array.
        Info.sColor = New String() {"101"}
        Info.sStandartColors = Info.sColor
        'Размеры
        ReDim Info.uDimensionType(2)
        ' Three types, each named by a pair such as "10/11". Both code builders keep only the
        ' first two characters of the pair.
        Info.uDimensionType(0).sType = "10/11"
        Info.uDimensionType(1).sType = "15/16"
        Info.uDimensionType(2).sType = "20/21"

        ' Every type gets heights 20, 30, 40 and 50, and every height gets the same length list.
        For j = 0 To 2 Step 1
            ReDim Info.uDimensionType(j).uHeight(3)
            Info.uDimensionType(j).uHeight(0).iHeight = 20
            Info.uDimensionType(j).uHeight(1).iHeight = 30
            Info.uDimensionType(j).uHeight(2).iHeight = 40
            Info.uDimensionType(j).uHeight(3).iHeight = 50

            For k = 0 To 3 Step 1
                ' Upper bound 17 gives 18 lengths from 40 to 300: steps of 10 up to 120, then
                ' steps of 20.
                ReDim Info.uDimensionType(j).uHeight(k).iLength(17)
                Info.uDimensionType(j).uHeight(k).iLength(0) = 40
                Info.uDimensionType(j).uHeight(k).iLength(1) = 50
                Info.uDimensionType(j).uHeight(k).iLength(2) = 60
                Info.uDimensionType(j).uHeight(k).iLength(3) = 70
                Info.uDimensionType(j).uHeight(k).iLength(4) = 80
                Info.uDimensionType(j).uHeight(k).iLength(5) = 90
                Info.uDimensionType(j).uHeight(k).iLength(6) = 100
                Info.uDimensionType(j).uHeight(k).iLength(7) = 110
                Info.uDimensionType(j).uHeight(k).iLength(8) = 120
                Info.uDimensionType(j).uHeight(k).iLength(9) = 140
                Info.uDimensionType(j).uHeight(k).iLength(10) = 160
                Info.uDimensionType(j).uHeight(k).iLength(11) = 180
                Info.uDimensionType(j).uHeight(k).iLength(12) = 200
                Info.uDimensionType(j).uHeight(k).iLength(13) = 220
                Info.uDimensionType(j).uHeight(k).iLength(14) = 240
                Info.uDimensionType(j).uHeight(k).iLength(15) = 260
                Info.uDimensionType(j).uHeight(k).iLength(16) = 280
                Info.uDimensionType(j).uHeight(k).iLength(17) = 300
            Next
        Next

        'Lotus
        LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' Создается код кожуха Rendario Tempo Free-standing. Применяется, если заранее известно, что код правильный!
    ''' </summary>
    ''' <param name="uIn">Структура входных данных</param>
    ''' <returns>Код кожуха Rendario</returns>
    ''' <remarks>Применяется, если заранее известно, что код правильный!</remarks>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' For example, height 30, length 100, type "15/16" and colour "101" give "CTEF0." followed
        ' by the formatted height and length, then "15", then ".101".
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & "0"
        Make_Code = Make_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        ' Left$ keeps the first two characters, so type "20/21" contributes "20".
        Make_Code = Make_Code & Left$(uIn.sType, 2)
        Make_Code = Make_Code & "." & uIn.sColor
    End Function

    ''' <summary>
    ''' Создается код кожуха Rendario для поиска в Базе Данных (без указания цвета).
    ''' </summary>
    ''' <param name="uIn">Входная структура сведений о продукте</param>
    ''' <returns>Код для Базы Данных</returns>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' The search code leaves out the colour, so every colour of one size maps to one database
        ' record.
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & "0"
        Make_Search_Code = Make_Search_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Left$(uIn.sType, 2)
    End Function

    ''' <summary>
    ''' Рассчитывается цена кожуха Rendario в соответствии с спецификацией.
    ''' </summary>
    ''' <param name="uIn">Входная структура, содержащая сведения о продукте, для которого рассчитывается цена.</param>
    ''' <param name="uOut">Выходная структура, в которую помещаются все рассчитанные данные.</param>
    ''' <returns>False - в случае ошибки. True - выходная структура заполнена.</returns>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean

        'Формируем код изделия
        uOut.sCode = Me.Make_Code(uIn)

        'Формируем текст расчета цены
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        'Определяем стандартность данной длины
        Dim bStandart As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        'Кешируем исходную длину
        Dim iSaveLength As Integer = uIn.iLength
        ' When the requested length is non-standard, iLength holds the table length used for the
        ' lookup. A request outside 40 to 300 (the first and last table lengths) makes the method
        ' return False before any database read.
        Dim iLength As Integer

        'Если длина не стандартная
        If bStandart = False Then
            'Проверяем возможность изготовления кожуха для этого радиатора
            If (iSaveLength >= 40) And (iSaveLength) <= 300 Then
                iLength = Find_Max_Closer_Length(uIn.iHeight, iSaveLength) 'Находим самую близкую стандартную длину (причем в бОльшую сторону)
            Else
                Return False
            End If
            ' The description shows the requested length first, then the length actually used for
            ' the lookup.
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений: " & iLength & vbCrLf
            ' uIn.iLength is overwritten only so that Make_Search_Code builds the code for the
            ' substituted length. It is restored right after the search code is built, so uIn
            ' again holds the requested length.
            uIn.iLength = iLength
        Else 'Если длина стандартная
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        ' The colour is labelled standard here whatever value uIn.sColor holds.
        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", стандартный" & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        'Получаем код для Базы Данных
        uOut.sBaseCode = Me.Make_Search_Code(uIn)

        'Восстанавливаем исходную длину
        uIn.iLength = iSaveLength

        'Находим этот продукт в Базе Данных
        Dim uDB As modDBs.DBFields = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' A missing record ends the calculation with False. In the non-standard case, the
        ' description already names the substituted length.
        If uDB.sName = Nothing Then Return False 'Не получилось найти изделие
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight

        'Если длина была нестандартной - предупреждаем об этом
        If bStandart = False Then uOut.sDesc = uOut.sDesc & vbCrLf & "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." & vbCrLf & vbCrLf

        ' The non-standard warning above is added before the source-price line, so it appears in
        ' the middle of the description.
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        'Шаг
        Dim iStep As Integer = 2

        'Округляем по правилам
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' No step routines run for casings, so rounding is always step 2.
        uOut.sDesc = uOut.sDesc & iStep.ToString & ") Округление до десятых." & vbCrLf

        'Подводим итог
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The "(нестандартный)" suffix is added when the length was non-standard or when bNS is
        ' set.
        If bStandart = True And uIn.bNS = False Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        'Успешный возврат
        Return True
    End Function
End Class

''' <summary>
''' Prices a Tempo FS heat exchanger. It adds a feet-colour surcharge and the steps from
''' Calculate_NS and Calculate_20x_30x_Feets on top of the record price.
''' </summary>
Public Class csTempoFSHE : Inherits csRendario
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Like the other products, this rebuilds Info and LotusInfo from scratch on each call.
    ''' </summary>
    Public Overrides Sub Initialize()
        'Основные
        Me.Info = New csRendario.PRODUCT_DESC()
        Me.LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Tempo FS Heat Exchanger"
        Info.sFullName = " для Rendario Tempo FS"
        Info.sPrefix = "HTEF0."
        Info.bPossibleNS = True
        'Размеры
        ReDim Info.uDimensionType(5)
        ' Six types: the first three get heights 20 to 50, and the last three get only 30 to 50.
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"

        ' Two feet kinds. Calculate_All compares uIn.sFeet with index 0 ("AS") to choose the
        ' accessory code for the colour surcharge.
        Info.sFeet = New String() {"AS", "AL"}
        ' Calculate_All treats index 0 of this list as the standard feet colour, and only other
        ' colours incur a surcharge.
        Info.sFeetColor = RENDARIO_ALL_FEET_COLORS

        Dim j, k As Integer

        ' Types 10, 15 and 20 (indices 0 to 2) get four heights starting at 20.
        For j = 0 To 2 Step 1
            ReDim Info.uDimensionType(j).uHeight(3)
            Info.uDimensionType(j).uHeight(0).iHeight = 20
            Info.uDimensionType(j).uHeight(1).iHeight = 30
            Info.uDimensionType(j).uHeight(2).iHeight = 40
            Info.uDimensionType(j).uHeight(3).iHeight = 50

            For k = 0 To 3 Step 1
                ' 18 lengths from 40 to 300, the same list the casing uses.
                ReDim Info.uDimensionType(j).uHeight(k).iLength(17)
                Info.uDimensionType(j).uHeight(k).iLength(0) = 40
                Info.uDimensionType(j).uHeight(k).iLength(1) = 50
                Info.uDimensionType(j).uHeight(k).iLength(2) = 60
                Info.uDimensionType(j).uHeight(k).iLength(3) = 70
                Info.uDimensionType(j).uHeight(k).iLength(4) = 80
                Info.uDimensionType(j).uHeight(k).iLength(5) = 90
                Info.uDimensionType(j).uHeight(k).iLength(6) = 100
                Info.uDimensionType(j).uHeight(k).iLength(7) = 110
                Info.uDimensionType(j).uHeight(k).iLength(8) = 120
                Info.uDimensionType(j).uHeight(k).iLength(9) = 140
                Info.uDimensionType(j).uHeight(k).iLength(10) = 160
                Info.uDimensionType(j).uHeight(k).iLength(11) = 180
                Info.uDimensionType(j).uHeight(k).iLength(12) = 200
                Info.uDimensionType(j).uHeight(k).iLength(13) = 220
                Info.uDimensionType(j).uHeight(k).iLength(14) = 240
                Info.uDimensionType(j).uHeight(k).iLength(15) = 260
                Info.uDimensionType(j).uHeight(k).iLength(16) = 280
                Info.uDimensionType(j).uHeight(k).iLength(17) = 300
            Next

        Next

        ' Types 11, 16 and 21 have no height 20. Each of their three heights gets the same 18
        ' lengths.
        For j = 3 To 5 Step 1
            ReDim Info.uDimensionType(j).uHeight(2)
            Info.uDimensionType(j).uHeight(0).iHeight = 30
            Info.uDimensionType(j).uHeight(1).iHeight = 40
            Info.uDimensionType(j).uHeight(2).iHeight = 50

            For k = 0 To 2 Step 1
                ReDim Info.uDimensionType(j).uHeight(k).iLength(17)
                Info.uDimensionType(j).uHeight(k).iLength(0) = 40
                Info.uDimensionType(j).uHeight(k).iLength(1) = 50
                Info.uDimensionType(j).uHeight(k).iLength(2) = 60
                Info.uDimensionType(j).uHeight(k).iLength(3) = 70
                Info.uDimensionType(j).uHeight(k).iLength(4) = 80
                Info.uDimensionType(j).uHeight(k).iLength(5) = 90
                Info.uDimensionType(j).uHeight(k).iLength(6) = 100
                Info.uDimensionType(j).uHeight(k).iLength(7) = 110
                Info.uDimensionType(j).uHeight(k).iLength(8) = 120
                Info.uDimensionType(j).uHeight(k).iLength(9) = 140
                Info.uDimensionType(j).uHeight(k).iLength(10) = 160
                Info.uDimensionType(j).uHeight(k).iLength(11) = 180
                Info.uDimensionType(j).uHeight(k).iLength(12) = 200
                Info.uDimensionType(j).uHeight(k).iLength(13) = 220
                Info.uDimensionType(j).uHeight(k).iLength(14) = 240
                Info.uDimensionType(j).uHeight(k).iLength(15) = 260
                Info.uDimensionType(j).uHeight(k).iLength(16) = 280
                Info.uDimensionType(j).uHeight(k).iLength(17) = 300
            Next

        Next

        'Lotus
        LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' Создается код теплообменника. Применяется, если заранее известно, что код правильный!
    ''' </summary>
    ''' <param name="uIn">Структура входных данных</param>
    ''' <returns>Код теплообменника Rendario</returns>
    ''' <remarks>Применяется, если заранее известно, что код правильный!</remarks>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' The code is the prefix, height and length, then the type, "/" and the feet kind. It is
        ' followed by "/" and the colour unless the colour is "Grey", then "/NS". For example,
        ' type "11", feet "AL", a non-Grey colour C and NS set give a code ending in "11/AL/C/NS".
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType & "/" & uIn.sFeet
        If uIn.sFeetColor <> "Grey" Then Make_Code = Make_Code & "/" & uIn.sFeetColor
        If uIn.bNS Then Make_Code = Make_Code & "/NS"
    End Function

    ''' <summary>
    ''' Создается код теплообменника для поиска в Базе Данных (без NS и без цвета ножек).
    ''' </summary>
    ''' <param name="uIn">Входная структура сведений о продукте</param>
    ''' <returns>Код для Базы Данных</returns>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        ' The search code keeps the feet kind but drops the colour and NS, so "AS" and "AL"
        ' variants have separate price records.
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType & "/" & uIn.sFeet
    End Function

    ''' <summary>
    ''' Рассчитывается цена теплообменника в соответствии с спецификацией.
    ''' </summary>
    ''' <param name="uIn">Входная структура, содержащая сведения о продукте, для которого рассчитывается цена.</param>
    ''' <param name="uOut">Выходная структура, в которую помещаются все рассчитанные данные.</param>
    ''' <returns>False - в случае ошибки. True - выходная структура заполнена.</returns>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean

        'Формируем код изделия
        uOut.sCode = Me.Make_Code(uIn)

        'Формируем текст расчета цены
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        If uIn.bNS = False Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Высота: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина: " & uIn.iLength & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип ножек: " & uIn.sFeet & vbCrLf
        ' A colour other than Info.sFeetColor(0) is printed as given and marked non-standard. The
        ' standard colour gets a fixed wording.
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            uOut.sDesc = uOut.sDesc & "Цвет ножек: " & uIn.sFeetColor & ", нестандартный" & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Цвет ножек: серый, стандартный" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        'Получаем код для Базы Данных
        uOut.sBaseCode = Me.Make_Search_Code(uIn)

        'Находим этот продукт в Базе Данных
        Dim uDB As modDBs.DBFields = modDBs.FindAccessDBCode(uOut.sBaseCode)
        If uDB.sName = Nothing Then Return False 'Не получилось найти изделие
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight
        ' The source-price line shows the record's full price before any surcharges.
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        'Шаг
        Dim iStep As Integer = 2

        'Калькулируем конечную цену в зависимости от параметров NS
        If Calculate_NS(uIn, uOut, iStep) = False Then Return False

        'Обрабатываем цвет ножек, если надо
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            'Количество ножек
            Dim iSteps As Integer

            ' The feet count grows with length: 40 to 120 gives 2, 121 to 220 gives 3, and 221 to
            ' 300 gives 4. For example, length 130 gives 3. A length outside 40 to 300 leaves
            ' iSteps at 0, so the surcharge is zero.
            If uIn.iLength >= 40 And uIn.iLength <= 120 Then
                iSteps = 2
            ElseIf uIn.iLength > 120 And uIn.iLength <= 220 Then
                iSteps = 3
            ElseIf uIn.iLength > 220 And uIn.iLength <= 300 Then
                iSteps = 4
            End If

            ' The "*" in the template becomes "1" for the first feet kind and "2" otherwise. For
            ' example, "AS" feet give "52011.00000010".
            Dim sCode = "520*1.00000010"
            If uIn.sFeet = Info.sFeet(0) Then
                sCode = Replace(sCode, "*", "1")
            Else
                sCode = Replace(sCode, "*", "2")
            End If

            Dim dPriceNir As Double, dPriceSilver As Double, dDiffPrice As Double

            ' The first lookup supplies dPriceNir. If either lookup fails, the whole calculation
            ' returns False, even though uOut already holds the main record's data.
            uDB = modDBs.FindAccessDBCode(sCode)
            If uDB.sName = Nothing Then Return False
            dPriceNir = uDB.dFullPrice

            ' Replace turns the "1." just before the dot into "0.", so "52011.00000010" becomes
            ' "52010.00000010". No other "1." occurs in the string, so nothing else changes.
            sCode = Replace(sCode, "1.", "0.")
            uDB = modDBs.FindAccessDBCode(sCode)
            If uDB.sName = Nothing Then Return False
            dPriceSilver = uDB.dFullPrice

            'Считаем разницу в цене и наращиваем стоимость за цвет
            dDiffPrice = (dPriceNir - dPriceSilver) * iSteps
            ' The price gap per foot is multiplied by the feet count. For example, a gap of 4.50
            ' with 3 feet adds 13.50 to uOut.dPrice.
            uOut.dPrice = uOut.dPrice + dDiffPrice
            uOut.sDesc = uOut.sDesc & iStep.ToString & ") Доплата за покраску ножек: " & _
                Format(dDiffPrice, RENDARIO_ROUND) & " €." & vbNewLine
            ' Advanced only when the colour surcharge was applied, so the next step label follows
            ' on without a gap.
            iStep = iStep + 1
        End If

        'Калькулируем стоимость 20-х модельных групп (со вторыми ножками)
        If Calculate_20x_30x_Feets(uIn, uOut, iStep) = False Then Return False

        'Округляем по правилам
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Rounding comes after every surcharge. Its step number is whatever iStep holds after the
        ' colour step and Calculate_20x_30x_Feets.
        uOut.sDesc = uOut.sDesc & iStep.ToString & ") Округление до десятых." & vbCrLf

        'Подводим итог
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The name uses the same NS switch as the Strada heat exchanger, with Info.sFullName
        ' supplying the model suffix.
        If uIn.bNS = False Then
            uOut.sName = "Теплообменник" & Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" & Info.sFullName
        End If
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        'Успешный возврат
        Return True
    End Function
End Class
