''' <summary>
''' Объект Rendario Clima Canal Metal (100%, линейный элемент).
''' Наследует класс Rendario.
''' </summary>
''' <remarks></remarks>
Public Class csClimaCanalMetal
    Inherits csRendario

    'Инициализация радиаторов Rendario Clima Canal Metal (100%, линейный элемент).
    Public Overrides Sub Initialize()
        ' Only grille "BNC" gets a colour list. "Нет" means no grille at all and becomes "/000" in
        ' both codes.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        'Задаем имя серии
        Info.sName = "Clima Canal Metal"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Задаем префикс кода
        Info.sPrefix = "CLCM0."
        'Задаем возможность менять исполнения
        Info.bVersion = False
        'Задаем типы решеток и их цвета
        ReDim Info.sGrille(6)
        Info.sGrille(0).sGrille = "BNA"
        Info.sGrille(1).sGrille = "BON"
        Info.sGrille(2).sGrille = "BOV"
        Info.sGrille(3).sGrille = "BBN"
        Info.sGrille(4).sGrille = "BBV"
        Info.sGrille(5).sGrille = "BNC"
        Info.sGrille(6).sGrille = "Нет"
        Info.sGrille(5).sColors = RENDARIO_ALL_GRILLES_COLORS
        'Задаем типы, пределы высот и стандартные длины
        ReDim Info.uDimensionType(0)
        Info.uDimensionType(0).sType = "18"
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 8
        ReDim Info.uDimensionType(0).uHeight(0).iLength(3)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 72
        Info.uDimensionType(0).uHeight(0).iLength(1) = 108
        Info.uDimensionType(0).uHeight(0).iLength(2) = 144
        Info.uDimensionType(0).uHeight(0).iLength(3) = 180
        'Задаем информацию для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    'Функция формирования кода изделия из входных данных.
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sTempCode As String

        ' The prefix already ends in "0.", so the height follows it directly and no colour digit
        ' is added.
        sTempCode = Info.sPrefix
        'Высота и длина прибора
        sTempCode = sTempCode & Format(uIn.iHeight, RENDARIO_000)
        sTempCode = sTempCode & Format(uIn.iLength, RENDARIO_000)
        'Тип
        sTempCode = sTempCode & uIn.sType

        ' A grille colour goes between the type and the grille, e.g. ...18.<colour>/BNC. Without a
        ' grille, any colour is ignored.
        If uIn.sGrille <> "Нет" Then
            If uIn.sGrilleColor <> vbNullString Then
                sTempCode = sTempCode & "." & uIn.sGrilleColor & "/" & uIn.sGrille
            Else
                sTempCode = sTempCode & "/" & uIn.sGrille
            End If
        Else
            'Если решетки нет, то пишем "/000"
            sTempCode = sTempCode & "/000"
        End If

        Make_Code = sTempCode
        Exit Function
    End Function

    'Функция формирования кода Rendario Clima Canal Metal (100%, линейный элемент) для alpha БД.
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sTempCode As String

        sTempCode = Info.sPrefix
        'Высота и длина прибора
        sTempCode = sTempCode & Format(uIn.iHeight, RENDARIO_000)
        sTempCode = sTempCode & Format(uIn.iLength, RENDARIO_000)
        'Тип
        sTempCode = sTempCode & uIn.sType

        ' Grille colour is left out, so every colour of one grille type is priced from the same
        ' row.
        If uIn.sGrille <> "Нет" Then
            sTempCode = sTempCode & "/" & uIn.sGrille
        Else
            sTempCode = sTempCode & "/000"
        End If

        Make_Search_Code = sTempCode
    End Function

    'Функция расчета цен прибора Rendario Clima Canal Metal.
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim iCount As Integer
        ' Length is never checked against the standard list here. An unlisted length is rejected
        ' only when the database lookup finds no row.
        Dim uDB As New DBFields

        'Формируем код радиатора 
        uOut.sCode = Make_Code(uIn)

        'Вывод исходных данных
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Исполнение прибора: " & uIn.sVersion & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbCrLf
        If Not uIn.sGrilleColor = vbNullString Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        'Проверка есть ли радиатор в базе
        uDB = FindAccessDBCode(uOut.sBaseCode)
        If uDB.sName = Nothing Then Exit Function
        uOut.sBaseName = uDB.sName
        uOut.dBasePrice = uDB.dPrice
        uOut.dPrice = uDB.dFullPrice
        uOut.dBasePower = uDB.dPower
        uOut.dNValue = uDB.dNValue
        uOut.dWeight = uDB.dWeight

        'Вывод данных. Определяем цену с коэффициентом из Базы Данных
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDB.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        ' There are no surcharges, so rounding is always step 2.
        iCount = 2

        ' 2. Округления и вывод окончательных результатов
        uOut.dPrice = System.Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        'Даем радиатору его имя
        uOut.sName = Info.sFullName & " " & uIn.sVersion
        If uIn.sGrille = "Нет" Then uOut.sName = uOut.sName & " (без решетки)"
        'LotusInfo заполнено при инициализации
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        Calculate_All = True

    End Function
End Class
