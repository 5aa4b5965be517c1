''' <summary>
''' Describes the Maxi Floor radiator for the shared csRendario pricing code, using versions FT and
''' FF in place of feet options. Initialize fills Info with six types, heights 44, 59 and 74,
''' lengths 63–203 and the versions each type and height allows. Make_Code and Make_Search_Code turn
''' an IN_PRODUCT_DESC into the full order code and a shorter database key. Calculate_All writes the
''' description, finds the base radiator by that key, adds a top-connection fitting when needed,
''' hands the rest to Calculate_10x and rounds the price. Initialize must run first, since every
''' other method reads Info.
''' </summary>
Public Class csMaxiFloor
    Inherits csRendario

    ''' <summary>
    ''' Empty; the product tables exist only after Initialize has run.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Replaces Info and LotusInfo with new descriptors, so calling it again rebuilds every table
    ''' from scratch.
    ''' </summary>
    Public Overrides Sub Initialize()

        'Обнуляем переменные
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        '*********************************************
        'Основная информация прибора
        '*********************************************

        Info.sName = "Maxi Floor"                       'Краткое наименование прибора
        Info.sFullName = "Радиатор Rendario Maxi Floor"     'Полное наименование прибора
        Info.sPrefix = "MAXW"                           'Кодовое обозначение прибора
        Info.bPossibleDifferentLength = True            'Допускаются нестандартные длины
        ' With bVersion set, the uHeight entries carry sVersion lists, and the chosen version goes
        ' into both codes and the final name.
        Info.bVersion = True                            'Используются исполнения
        Info.sColor = RENDARIO_ALL_COLORS                   'Возможные цвета прибора
        Info.sStandartColors = New String() {"001", "233"}

        '*********************************************
        'Высоты прибора
        '*********************************************

        'Таблица обозначения подключений для прибора
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 44
        Info.sConnection(1).iHeight = 59
        Info.sConnection(2).iHeight = 74
        ' Every height offers the same five connection codes, including "00". Only "30" and "60"
        ' trigger the top-connection fitting in Calculate_All.
        For i As Integer = 0 To UBound(Info.sConnection)
            Info.sConnection(i).sConnection = New String() {"20", "70", "30", "60", "00"}
        Next


        '*********************************************
        ' Все приборы
        '*********************************************

        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' All six types get heights 44, 59 and 74 and both versions FT and FF in this loop; the
        ' lines after it narrow a few entries.
        For i As Integer = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 44
            Info.uDimensionType(i).uHeight(1).iHeight = 59
            Info.uDimensionType(i).uHeight(2).iHeight = 74
            Info.uDimensionType(i).uHeight(0).sVersion = New String() {"FT", "FF"}
            Info.uDimensionType(i).uHeight(1).sVersion = New String() {"FT", "FF"}
            Info.uDimensionType(i).uHeight(2).sVersion = New String() {"FT", "FF"}
            For ii As Integer = 0 To 2
                ' Eight standard lengths, 63 to 203 in steps of 20. Calculate_All maps a
                ' non-standard length inside 63–204 onto this table.
                ReDim Info.uDimensionType(i).uHeight(ii).iLength(7)
                Info.uDimensionType(i).uHeight(ii).iLength(0) = 63
                Info.uDimensionType(i).uHeight(ii).iLength(1) = 83
                Info.uDimensionType(i).uHeight(ii).iLength(2) = 103
                Info.uDimensionType(i).uHeight(ii).iLength(3) = 123
                Info.uDimensionType(i).uHeight(ii).iLength(4) = 143
                Info.uDimensionType(i).uHeight(ii).iLength(5) = 163
                Info.uDimensionType(i).uHeight(ii).iLength(6) = 183
                Info.uDimensionType(i).uHeight(ii).iLength(7) = 203
            Next
        Next
        ' These overwrite the loop's defaults after it ends: types 11, 16 and 21 at height 44
        ' (uHeight(0)) are offered only as FT. Moving these lines before the loop would let it
        ' restore FF.
        Info.uDimensionType(3).uHeight(0).sVersion = New String() {"FT"}
        Info.uDimensionType(4).uHeight(0).sVersion = New String() {"FT"}
        Info.uDimensionType(5).uHeight(0).sVersion = New String() {"FT"}

        '*********************************************
        'Информация, требуемая для экспорта в LOTUS
        '*********************************************

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Appends prefix, colour flag, "." plus height and length formatted with RENDARIO_000, type,
    ''' "." colour, "/" version and "/" connection, always in that order and with no optional parts.
    ''' Colour "233", type "11", version "FT" and connection "00" give "MAXW0.", the height and
    ''' length, then "11.233/FT/00".
    ''' </summary>
    Public Overrides Function Make_Code(uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Info.sPrefix
        'Цвет прибора (стандартный или нет)
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            ' 0 for colours in sStandartColors ("001" or "233"), 1 for anything else.
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        sCode = sCode & uIn.sType
        sCode = sCode & "." & uIn.sColor
        sCode = sCode & "/" & uIn.sVersion
        sCode = sCode & "/" & uIn.sConnection
        Make_Code = sCode
    End Function

    ''' <summary>
    ''' Starts like Make_Code but ends with "/" and the version, leaving out colour and connection.
    ''' Orders that differ only in those two share one database entry.
    ''' </summary>
    Public Overrides Function Make_Search_Code(uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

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
        sCode = sCode & "/" & uIn.sVersion
        Make_Search_Code = sCode
    End Function

    ''' <summary>
    ''' Returns False when the length is out of range, a lookup finds nothing or Calculate_10x
    ''' fails. Otherwise uOut ends with the rounded price, base data, description and a name that
    ''' includes the version. A non-standard length only produces a warning text; no surcharge is
    ''' looked up for it.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim iStep As Integer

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

        'Исполнение
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbNewLine

        'Находим стандартную длину, соответствующую нестандартной
        Dim bStandartLength As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' Saved so uIn.iLength can hold the table length for the search key and be restored before
        ' Calculate_10x sees it.
        Dim iFirstLength As Integer = uIn.iLength
        Dim iCalcLength As Integer
        If Not bStandartLength Then
            ' Lengths from 63 to 204 are accepted; any other non-standard length ends the
            ' calculation before any lookup.
            If iFirstLength >= 63 AndAlso iFirstLength <= 204 Then
                iCalcLength = Find_Max_Closer_Length(uIn.iHeight, iFirstLength)
            Else
                '*** WARNING: неправильно выбрана длина прибора
                Return False
            End If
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
        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее правое"
            Case Else
                uOut.sDesc = uOut.sDesc & ", стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbNewLine

        'Метод вычисления
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        '*********************************************
        'Расчет
        '*********************************************

        'Проверяем наличие заказного теплового прибора в БД
        Dim sSearchCode As String = Make_Search_Code(uIn)

        'Возвращаем код искомого прибора
        uOut.sBaseCode = sSearchCode

        'Восстанавливаем исходную длину прибора
        uIn.iLength = iFirstLength

        'Ищем прибор
        Dim tDBFields As modDBs.DBFields = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' An empty name means the base radiator was not found, and no price is produced.
        If tDBFields.sName = vbNullString Then Return False

        'Возвращаем основные размеры стандартного прибора
        uOut.sBaseName = tDBFields.sName
        uOut.dBasePrice = tDBFields.dPrice
        ' The totals start from the base prices; the fitting and Calculate_10x add to them.
        uOut.dPrice = tDBFields.dFullPrice
        uOut.dBasePower = tDBFields.dPower
        uOut.dNValue = tDBFields.dNValue
        uOut.dWeight = tDBFields.dWeight

        ' No markup is priced here; the text only tells the user a markup will apply and that its
        ' size is given on request.
        If Not bStandartLength Then
            'Добавляем информацию по доплате для нестанадртной длины
            uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. К рассчитанной цене прибора будет применена специальная наценка. " & _
            "Информация о величине наценки доступна только по запросу на заводе."
        End If

        'Промежуточный расчет
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(tDBFields.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        'Счетчик шагов расчета
        iStep = 2

        '*********************************************
        'Доплата за верхнее подключение
        '*********************************************

        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            ' Starts as vbNullString, so a height other than 44, 59 or 74 passes an empty code to
            ' the lookup.
            Dim sSearchUpFitting As String = vbNullString
            Select Case uIn.iHeight
                ' Each standard height has a single fitting code, used for both "30" and "60".
                Case 44
                    sSearchUpFitting = "50900.1300100"
                Case 59
                    sSearchUpFitting = "50900.1300400"
                Case 74
                    sSearchUpFitting = "50900.1300700"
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
        'Ищем стандартный или сразу даем ответ...
        '*********************************************

        If Not Calculate_10x(uIn, uOut, iStep) Then Return False

        '*********************************************
        'Округляем до десятых
        '*********************************************

        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Midpoints go away from zero, so 8.25 becomes 8.3 rather than 8.2.
        uOut.sDesc = uOut.sDesc & iStep.ToString & ") Округление до десятых." & vbNewLine

        '*********************************************
        'Возвращаем итоговый результат
        '*********************************************

        'Все тепловые приборы
        uOut.sDesc = uOut.sDesc & CALC_LINE

        'Если искали стандартный тепловой прибор, то округляем и выдаем результат
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The "(нестандартный)" suffix follows the version whenever the length is off-table or bNS
        ' is set.
        If bStandartLength And Not uIn.bNS Then
            ' The version is appended to the name, e.g. "Радиатор Rendario Maxi Floor FT".
            uOut.sName = Info.sFullName & " " & uIn.sVersion
        Else
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (нестандартный)"
        End If

        'Группа дискаунт.. в Лотусе
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        'Успешный расчет
        Return True

    End Function

End Class
