Public Class csTempoWallDBE

    Inherits csRendario

    Public Overrides Sub Initialize()

        Info = Nothing : LotusInfo = Nothing

        With Info

            .sName = "Tempo Wall DBE"
            .sFullName = "Радиатор Rendario " & .sName
            .sPrefix = "TEMW"
            .bPossibleNS = True
            .sSuffix = "/DBE"
            .sColor = {"101"}
            .sStandartColors = .sColor
            ReDim .sConnection(0 To 3)
            .sConnection(0).iHeight = 50
            .sConnection(1).iHeight = 60
            .sConnection(2).iHeight = 70
            .sConnection(3).iHeight = 90

            For i% = 0 To UBound(.sConnection)
                With .sConnection(i)
                    ' Inside the nested With, .sConnection is the field of the element, not
                    ' the outer array. The first option, "20 или 70", is the standard one and
                    ' adds no suffix to the code.
                    .sConnection = {"20 или 70", "30", "60", "00"}
                End With
            Next

            ReDim .uDimensionType(5)
            .uDimensionType(0).sType = "10"
            .uDimensionType(1).sType = "15"
            .uDimensionType(2).sType = "20"
            .uDimensionType(3).sType = "11"
            .uDimensionType(4).sType = "16"
            .uDimensionType(5).sType = "21"

            ' Every type gets the same four heights as the connection table, with sixteen
            ' lengths from 60 to 300 for each height.
            For j% = 0 To 5
                ReDim .uDimensionType(j).uHeight(0 To 3)
                .uDimensionType(j).uHeight(0).iHeight = 50
                .uDimensionType(j).uHeight(1).iHeight = 60
                .uDimensionType(j).uHeight(2).iHeight = 70
                .uDimensionType(j).uHeight(3).iHeight = 90

                For i% = 0 To UBound(.uDimensionType(j).uHeight)
                    With .uDimensionType(j).uHeight(i)
                        .iLength = {60, 70, 80, 90, 100, 110, 120, 140, 160, _
                        180, 200, 220, 240, 260, 280, 300}
                    End With
                Next
            Next


        End With

        With LotusInfo
            .sGroup = RENDARIO_TEMPO_GROUP
            .sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
        End With

    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode$ = Info.sPrefix & "0"

        ' На момент написания кода условия были таковы, что нужно изменять код продукта, если он
        ' нестандартный (Ni), / и S. Поэтому это допущение срабатывает. Если нужно будет когда-нибудь делать
        ' 3-и замены, надо переделать условие
        sCode &= "." & Format$(uIn.iHeight, RENDARIO_000)
        ' The code order is prefix, "0.", height, length, type, ".", color, then the optional
        ' connection, /NS and /DBE suffixes in that order. Example: connection "30" with bNS
        ' ends in "/30/NS/DBE".
        sCode &= Format$(uIn.iLength, RENDARIO_000) & uIn.sType & "." & uIn.sColor

        ' Теперь выяснум, какой код подключения исползуется. Если не стандартный, то изменяемся.
        ' В nоречневом справочнике Tempo Wall 60 имеет код 00  и поэтому сюда не попадает, а в синем - 60
        Select Case uIn.sConnection
            Case "30", "60", "00"  ' То есть верхнее левое или 00; код изменили в Access
                sCode &= "/" & uIn.sConnection
        End Select

        ' затем - не стандартное подключение теплообменника, (проходной) добавляется /NS
        If uIn.bNS Then sCode &= "/NS"

        ' а затем /DBE
        sCode &= Info.sSuffix

        Return sCode

    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        Dim i%                      ' Служебный счетчик на всякий случай
        Dim iLen%                   ' Для сохранения исходной длины
        Dim iCalcLen%               ' Длина, используемая для вычислений
        Dim bStandartLen As Boolean     ' Для хранения стандартности расчетной длины
        Dim uDB As DBFields     ' Для описания поля в базу данных 

        ' ****** Конец блока обязательных объявлений
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc &= "Высота прибора: " & uIn.iHeight & vbCrLf

        ' Перед стандартным расчетом, если длина нестандартна, то присвоим для расчетов 
        ' ближайший, но больший из таблицы для данной высоты.
        bStandartLen = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        iLen = uIn.iLength

        If Not bStandartLen Then
            ' Non-standard lengths outside 40 to 300 are rejected with False before any
            ' lookup, with the start of sDesc already written.
            If iLen < 40 Or iLen > 300 Then Return False
            iCalcLen = Find_Max_Closer_Length(uIn.iHeight, iLen)
            uOut.sDesc &= "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc &= "Длина прибора, используемая для вычислений: " & iCalcLen & vbCrLf

            ' Only the search code uses this substituted length, so a non-standard length is
            ' priced as the table length returned by Find_Max_Closer_Length.
            uIn.iLength = iCalcLen 'Меняем длину
        Else : uOut.sDesc &= "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        ' Различий в цветах нет ни в емкостях, ни в таблицах, подставляемых в "стандартный" расчет. Дополнительных действий нет.
        uOut.sDesc &= "Цвет: 101, стандартный" & vbCrLf

        uOut.sDesc &= "Подключение: " & uIn.sConnection
        ' Для расчетов, в которых присутствуют ссылки на стандартные расчеты, здесь есть дополнительные действия
        Select Case uIn.sConnection
            Case "30" : uOut.sDesc &= ", нестандартное, верхнее левое"
            Case "60" : uOut.sDesc &= ", нестандартное, верхнее правое"
            Case "00" : uOut.sDesc &= " (т.е. отсутствует), без отверстий в боковых панелях кожуха"
            Case Else : uOut.sDesc &= ", стандартное"
        End Select
        uOut.sDesc &= vbCrLf

        If uIn.bNS Then
            uOut.sDesc &= "Теплообменник: нестандартный, проходной" & vbCrLf
        End If

        ' Здесь заканчиваем блок расчетов 1-2, сохраняем базовый код для поиска в основную таблицу
        uOut.sDesc &= CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)

        ' The original length is restored after the search code was built with the substituted
        ' length, so Calculate_NS and later steps see the requested length. uOut.sCode already
        ' holds the requested length because Make_Code ran before the substitution.
        uIn.iLength = iLen
        uDB = FindAccessDBCode(uOut.sBaseCode)
        If uDB.sName = vbNullString Then Return False ' Ошибка поиска по таблицам

        ' Подставляем стандартный код, полученный по предыдущим расчетам для стандартных таблиц
        uOut.sBaseName = uDB.sName ' Резервируем наименование и...
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue : uOut.dWeight = uDB.dWeight

        ' Проверим, не был ли взят ближний больший или ближайший меньший код длины
        If Not bStandartLen Then
            ' Если взяли ближний больший, то стоимость не изменится, но сделаем запись об этом в примечания
            uOut.sDesc &= vbCrLf & "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения." & vbCrLf & vbCrLf
        End If

        '*************** Теперь общие расчеты для всего *******************
        uOut.sDesc &= CALC_SOURCE_PRICE & Format$(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Surcharge steps are numbered from 2, and i grows by one for each step added here.
        i% = 2 ' уже? были шаги 1) дополнительные расчеты и 2) стандартные расчеты
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            Dim sCodeTemp$ = Nothing
            ' Если подключение верхнее, то
            Select Case uIn.iHeight
                ' Heights 30 and 40 have separate surcharge codes for the left ("30") and
                ' right ("60") connection. From height 50 up, one code serves both sides.
                Case Is = 30  ' Стоимости приборов по высоте 30
                    If uIn.sConnection = "30" Then
                        sCodeTemp = "50900.1300102"
                    ElseIf uIn.sConnection = "60" Then
                        sCodeTemp = "50900.1300101"
                    End If
                Case Is = 40  ' Стоимости приборов по высоте 40
                    If uIn.sConnection = "30" Then
                        sCodeTemp = "50900.1300302"
                    ElseIf uIn.sConnection = "60" Then
                        sCodeTemp = "50900.1300301"
                    End If
                Case Is = 50
                    sCodeTemp = "50900.1300500"
                Case Is = 60
                    sCodeTemp = "50900.1300700"
                Case Is = 70
                    sCodeTemp = "50900.1300900"
                Case Is = 90
                    sCodeTemp = "50900.1301100"
            End Select
            uDB = FindAccessDBCode(sCodeTemp)

            If uDB.sName = vbNullString Then Return False ' Ошибка поиска по таблицам
            ' The surcharge adds to base price, full price and weight only. Power and N value
            ' stay those of the base unit.
            uOut.dBasePrice += uDB.dPrice
            uOut.dPrice += uDB.dFullPrice
            uOut.dWeight += uDB.dWeight
            uOut.sDesc &= i.ToString & ") Доплата за верхнее подключение. Код: " & sCodeTemp & ", цена: " & uDB.dFullPrice & " €." & vbCrLf
            i += 1
        End If

        ' A failure in Calculate_NS aborts the whole calculation with False.
        If Not Calculate_NS(uIn, uOut, i) Then Return False

        ' Округление до 1-го знака после запятой
        uOut.dPrice = System.Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Rounding happens once, after all surcharges. Example: 100.04 plus 20.03 gives
        ' 120.07, which becomes 120.1.
        uOut.sDesc = uOut.sDesc & i.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc &= CALC_LINE
        ' The total contains no charge for a non-standard length. That per-batch amount only
        ' appears in the description text.
        uOut.sDesc &= CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The name is marked non-standard for a non-standard length or a pass-through heat
        ' exchanger. A top connection alone keeps the plain name.
        If bStandartLen And (Not uIn.bNS) Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        uOut.sGroup = (LotusInfo.sGroup)
        uOut.sDiscount = LotusInfo.sDiscount
        Return True

    End Function

End Class
