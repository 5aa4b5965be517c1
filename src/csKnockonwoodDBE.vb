' Describes the Rendario Knockonwood DBE radiator series and prices one order of it. Initialize
' fills the shared Info and LotusInfo tables with colours, connection options, types, heights and
' standard lengths, so it must run before Make_Code, Calculate_All or the inherited length
' helpers, which all read those tables. Calculate_All builds the order code, writes a step-by-step
' text trace into uOut.sDesc, looks up the base price by search code, adds a top-connection
' surcharge and the NS surcharge, rounds the price, and names the product. Any rejected length or
' failed lookup leaves through Exit Function, returning False with uOut only partly filled.
Imports System.Math

''' <summary>
''' Объект Rendario Knockonwood DBE.
''' Наследует класс Rendario.
''' </summary>
''' <remarks></remarks>
Public Class csKnockonwoodDBE
    Inherits csRendario

    'Инициализация радиаторов Rendario Knockonwood DBE.
    Public Overrides Sub Initialize()
        ' New structures replace any earlier contents, so calling Initialize again does not pile
        ' up entries.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        'Задаем имя серии
        Info.sName = "Knockonwood DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Задаем префикс кода
        Info.sPrefix = "KNOW"
        'Задаем возможность заказа нестандартного прибора
        Info.bPossibleNS = True
        'Задаем суффикс
        Info.sSuffix = "/DBE"
        'Задаем цвета кожухов и стандартные кожухи первой категории
        Info.sColor = New String() {"700", "720", "760", "740", "701", "721", "710", "702", "780"}
        ' Membership in this subset decides the "0" or "1" digit after the prefix in Make_Code and
        ' the "первая" or "вторая" category line in Calculate_All. sColor lists every colour
        ' offered.
        Info.sStandartColors = New String() {"700", "720", "760", "740"}
        'Задаем типы подключений и пределы высот
        ReDim Info.sConnection(2)
        ' These heights match the uHeight entries set further down, one connection group per
        ' height.
        Info.sConnection(0).iHeight = 30
        Info.sConnection(1).iHeight = 55
        Info.sConnection(2).iHeight = 80

        ' Each height gets the same three options. "20 или 70" is the standard one: Make_Code
        ' appends a connection only for "30" or "60", and Calculate_All charges a surcharge only
        ' for those two.
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next
        'Задаем типы, пределы высот и стандартные длины
        ReDim Info.uDimensionType(4)
        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10"
        Info.uDimensionType(2).sType = "11"
        Info.uDimensionType(3).sType = "15"
        Info.uDimensionType(4).sType = "16"

        ' All five types share the same heights. Heights 30 and 55 (indexes 0 and 1) get seven
        ' standard lengths from 60 to 220.
        For i = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 30
            Info.uDimensionType(i).uHeight(1).iHeight = 55
            Info.uDimensionType(i).uHeight(2).iHeight = 80

            For n = 0 To 1
                ReDim Info.uDimensionType(i).uHeight(n).iLength(6)
                Info.uDimensionType(i).uHeight(n).iLength(0) = 60
                Info.uDimensionType(i).uHeight(n).iLength(1) = 80
                Info.uDimensionType(i).uHeight(n).iLength(2) = 100
                Info.uDimensionType(i).uHeight(n).iLength(3) = 120
                Info.uDimensionType(i).uHeight(n).iLength(4) = 140
                Info.uDimensionType(i).uHeight(n).iLength(5) = 180
                Info.uDimensionType(i).uHeight(n).iLength(6) = 220
            Next
            'Особенность для ковра высотой 80 см
            ReDim Info.uDimensionType(i).uHeight(2).iLength(3)
            ' For height 80 the ReDim above shrinks the list to four entries, so its standard
            ' lengths stop at 120.
            Info.uDimensionType(i).uHeight(2).iLength(0) = 60
            Info.uDimensionType(i).uHeight(2).iLength(1) = 80
            Info.uDimensionType(i).uHeight(2).iLength(2) = 100
            Info.uDimensionType(i).uHeight(2).iLength(3) = 120
        Next
        'Задаем информацию для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    'Функция формирования кода изделия из входных данных.
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sTempCode As String

        'Префикс серии изделия (Rendario Knockonwood DBE)
        sTempCode = Info.sPrefix
        'Цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            ' For example, colour "700" gives "KNOW0" and colour "701" gives "KNOW1".
            sTempCode = sTempCode & "0"
        Else
            sTempCode = sTempCode & "1"
        End If
        sTempCode = sTempCode & "." & Format(uIn.iHeight, RENDARIO_000)
        ' Height, length and type are joined without separators, so the RENDARIO_000 format keeps
        ' the positions fixed.
        sTempCode = sTempCode & Format(uIn.iLength, RENDARIO_000) & uIn.sType
        sTempCode = sTempCode & "." & uIn.sColor

        'Выбор стандартной комплектации подключений
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            sTempCode = sTempCode & "/" & uIn.sConnection
        End If

        'Добавление NS
        If uIn.bNS = True Then
            ' The NS marker comes before the "/DBE" suffix, which always ends the code.
            sTempCode = sTempCode & "/NS"
        End If

        'Добавление суффикса
        sTempCode = sTempCode & Info.sSuffix

        Make_Code = sTempCode
        Exit Function
    End Function

    'Функция расчета цен прибора Rendario Knockonwood DBE.
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLen As Boolean
        Dim iTempLength As Integer
        Dim iMinLength As Integer
        Dim uDB As New DBFields
        Dim sFind As String
        Dim iCount As Integer

        'Формируем код 
        uOut.sCode = Make_Code(uIn)

        'Вывод исходных данных
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        'Проверка длины на стандартность
        bStandartLen = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' Keeps the requested length, because uIn.iLength is overwritten below with the length
        ' used for pricing.
        iTempLength = uIn.iLength
        If bStandartLen = False Then
            'Проверяем, входит ли длина прибора в допустимые пределы
            If iTempLength >= 60 And iTempLength <= 220 Then
                Select Case uIn.iHeight
                    Case 30, 55
                        ' The length returned here replaces uIn.iLength before Make_Search_Code
                        ' runs, so the database is searched for a tabled length rather than the
                        ' requested one.
                        iMinLength = Find_Max_Closer_Length(uIn.iHeight, iTempLength)
                    Case 80
                        If iTempLength >= 60 And iTempLength <= 120 Then
                            iMinLength = Find_Max_Closer_Length(uIn.iHeight, iTempLength)
                        Else
                            Exit Function
                        End If
                End Select
            Else
                Exit Function
            End If
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & iMinLength & vbCrLf
            uIn.iLength = iMinLength

        Else
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Деревянный кожух: " & uIn.sColor & ", категория - "
        ' Uses the same colour test as Make_Code, so the category text always agrees with the
        ' digit in the code.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then uOut.sDesc = uOut.sDesc & "первая" Else uOut.sDesc = uOut.sDesc & "вторая"
        uOut.sDesc = uOut.sDesc & vbCrLf
        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection & ", "

        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc & "нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc & "нестандартное, верхнее правое"
            Case Else
                uOut.sDesc = uOut.sDesc & "стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf

        If uIn.bNS = True Then
            uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        'Проверка есть ли радиатор в базе
        uIn.iLength = iTempLength
        ' An empty sName from the lookup means the item was not found, and the method returns
        ' False.
        uDB = FindAccessDBCode(uOut.sBaseCode)
        If uDB.sName = Nothing Then Exit Function
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight

        'Вывод данных. Определяем цену с коэффициентом из Базы Данных
        If bStandartLen = False Then
            ' The batch surcharge for a non-standard length appears only as text. It is not added
            ' to dPrice.
            uOut.sDesc = uOut.sDesc & vbCrLf & "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения." & _
                         vbCrLf & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        ' The trace numbering starts at 2 because the source-price line counts as step 1. iCount
        ' goes on to Calculate_NS, and its value after that call numbers the rounding step.
        iCount = 2

        '--- 1. Верхнее подключение
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            ' The part code depends on height. Only height 30 uses different parts for left ("30")
            ' and right ("60"), while 55 and 80 use one part for both sides.
            sFind = Nothing
            Select Case uIn.iHeight
                Case "30"
                    If uIn.sConnection = "30" Then
                        sFind = "50900.1300101"
                    Else
                        sFind = "50900.1300102"
                    End If
                Case "55"
                    sFind = "50900.1300600"
                Case "80"
                    sFind = "50900.1301000"
            End Select
            uDB = FindAccessDBCode(sFind)
            If uDB.sName = Nothing Then Exit Function
            ' The surcharge raises the base price, the full price and the weight. Power and the N
            ' value stay as the radiator's own values.
            uOut.dBasePrice = uOut.dBasePrice + uDB.dPrice
            uOut.dPrice = uOut.dPrice + uDB.dFullPrice
            uOut.dWeight = uOut.dWeight + uDB.dWeight
            uOut.sDesc = uOut.sDesc & iCount.ToString & ") Доплата за верхнее подключение (" & sFind & "): " & uDB.dFullPrice & " €." & vbCrLf
            iCount = iCount + 1
        End If

        '--- Процедура расчета NS
        If Calculate_NS(uIn, uOut, iCount) = False Then
            Exit Function
        End If

        'Округления и вывод окончательных результатов
        uOut.dPrice = Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        'Даем радиатору имя
        If (bStandartLen = True) And (uIn.bNS = False) Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If
        'LotusInfo заполнено при инициализации
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        ' True is reached only after every lookup and the NS step have succeeded.
        Calculate_All = True

    End Function
End Class
