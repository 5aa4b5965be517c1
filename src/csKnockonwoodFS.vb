''' <summary>
''' Объект Rendario Knockonwood DBE Free-standing.
''' Наследует класс Rendario.
''' </summary>
''' <remarks></remarks>
Public Class csKnockonwoodFS
    Inherits csRendario

    'Инициализация радиаторов Rendario Knockonwood DBE Free-standing.
    Public Overrides Sub Initialize()
        ' One height (21) and one type (15) only. Info.sSuffix is left unset; both code builders
        ' write "/DBE" directly.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        'Задаем имя серии
        Info.sName = "Knockonwood Free-standing DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Задаем префикс кода
        Info.sPrefix = "KNUF"
        'Задаем возможность заказа нестандартного прибора
        Info.bPossibleNS = True
        'Задаем цвета кожухов и стандартные кожухи первой категории
        Info.sColor = New String() {"700", "720", "760", "740", "701", "721", "710", "702", "780"}
        Info.sStandartColors = New String() {"700", "720", "760", "740"}
        'Задаем типы подключений и пределы высот
        ReDim Info.sConnection(0)
        ' All thirteen connection codes belong to height 21. Make_Code adds one only when
        ' Is_Connection_Possible accepts it.
        Info.sConnection(0).iHeight = 21
        ReDim Info.sConnection(0).sConnection(12)
        Info.sConnection(0).sConnection(0) = "112"
        Info.sConnection(0).sConnection(1) = "114"
        Info.sConnection(0).sConnection(2) = "115"
        Info.sConnection(0).sConnection(3) = "116"
        Info.sConnection(0).sConnection(4) = "118"
        Info.sConnection(0).sConnection(5) = "612"
        Info.sConnection(0).sConnection(6) = "614"
        Info.sConnection(0).sConnection(7) = "615"
        Info.sConnection(0).sConnection(8) = "616"
        Info.sConnection(0).sConnection(9) = "617"
        Info.sConnection(0).sConnection(10) = "618"
        Info.sConnection(0).sConnection(11) = "619"
        Info.sConnection(0).sConnection(12) = "620"
        'Задаем типы, пределы высот и стандартные длины
        ReDim Info.uDimensionType(0)
        Info.uDimensionType(0).sType = "15"
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 21
        ReDim Info.uDimensionType(0).uHeight(0).iLength(3)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 110
        Info.uDimensionType(0).uHeight(0).iLength(1) = 130
        Info.uDimensionType(0).uHeight(0).iLength(2) = 170
        Info.uDimensionType(0).uHeight(0).iLength(3) = 210
        'Задаем информацию для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    'Функция формирования кода изделия из входных данных.
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Unlike the DBE series, "/DBE" comes before the connection and NS. Example: colour 701
        ' with connection 614 and NS gives KNUF1.<height><length>15.701/DBE/614/NS.
        Dim sTempCode As String

        'Серия (Rendario Knockonwood DBE Free-standing)
        sTempCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sTempCode = sTempCode & "0"
        Else
            sTempCode = sTempCode & "1"
        End If
        sTempCode = sTempCode & "." & Format(uIn.iHeight, RENDARIO_000) & Format(uIn.iLength, RENDARIO_000) & uIn.sType
        sTempCode = sTempCode & "." & uIn.sColor
        sTempCode = sTempCode & "/DBE"

        'Проверка на возможность иметь стандартные подключения
        If Not uIn.sConnection = vbNullString Then
            If Is_Connection_Possible(uIn.sConnection) Then sTempCode = sTempCode & "/" & uIn.sConnection
        End If

        'Использование в коде NS
        If uIn.bNS = True Then
            sTempCode = sTempCode & "/NS"
        End If

        Make_Code = sTempCode

    End Function

    'Функция формирования кода Rendario Knockonwood Free-standing DBE для alpha БД.
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Keeps the colour digit but drops colour, connection and NS. All casings of one category,
        ' size and type therefore share one database row, and in this class the connection has no
        ' price effect.
        Dim sTempCode As String

        'Серия (Rendario Knockonwood DBE Free-standing)
        sTempCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sTempCode = sTempCode & "0"
        Else
            sTempCode = sTempCode & "1"
        End If
        sTempCode = sTempCode & "." & Format(uIn.iHeight, RENDARIO_000) & Format(uIn.iLength, RENDARIO_000)
        sTempCode = sTempCode & uIn.sType & "/DBE"

        Make_Search_Code = sTempCode

    End Function

    'Функция расчета цен прибора Rendario Knockonwood DBE Free-standing.
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        'Переменные
        Dim bStandartLen As Boolean
        Dim uDB As New DBFields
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
        ' No nearest-length substitution is done here. Any non-standard length returns False
        ' before the database is read.
        If bStandartLen = False Then Exit Function

        uOut.sDesc = uOut.sDesc & "Деревянный кожух: " & uIn.sColor & ", категория - "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then uOut.sDesc = uOut.sDesc & "первая" Else uOut.sDesc = uOut.sDesc & "вторая"
        uOut.sDesc = uOut.sDesc & vbCrLf
        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection & vbCrLf
        If uIn.bNS = True Then
            uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        'Проверка есть ли радиатор в базе
        uDB = FindAccessDBCode(uOut.sBaseCode)
        ' An empty name also equals Nothing here, so a missing or nameless row returns False.
        If uDB.sName = Nothing Then Exit Function
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight

        'Вывод данных. Определяем цену с коэффициентом из Базы Данных
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        ' No surcharge steps come before NS, so its lines are numbered from 2, after the source
        ' price line.
        iCount = 2

        '--- Процедура расчета NS
        If Calculate_NS(uIn, uOut, iCount) = False Then
            Exit Function
        End If

        'Округления и вывод окончательных результатов
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        'Даем радиатору его имя
        If uIn.bNS = False Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If
        'LotusInfo заполнено при инициализации
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        Calculate_All = True

    End Function
End Class
