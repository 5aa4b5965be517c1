' Describes the Mini Canal heat exchanger for its csRendario base class. Initialize fills the
' catalogue of types, heights and lengths. Make_Code builds an article code from a chosen type,
' height and length. Calculate_All uses that code directly as the database key, copies the
' record's price and technical data into uOut, and writes a readable calculation log. Initialize
' must run before the other two, because both read the Info and LotusInfo objects it creates.
Option Strict Off
Option Explicit On

Public Class csMiniCanalHE
	Inherits csRendario

    Public Overrides Sub Initialize()

        Info = New csRendario.PRODUCT_DESC()
        LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Mini Canal Heat Exchanger"
        Info.sFullName = " для Rendario Mini Canal"
        Info.sPrefix = "500"

        ' ReDim with upper bound 10 gives eleven entries, indices 0 to 10. The pass-through "/NS"
        ' types occupy 0–3, and the two loops below rely on that split.
        ReDim Info.uDimensionType(10) 'start with 0

        Info.uDimensionType(0).sType = "04/NS" '4
        Info.uDimensionType(1).sType = "09/NS" '9
        Info.uDimensionType(2).sType = "14/NS" '14
        Info.uDimensionType(3).sType = "19/NS" '19
        Info.uDimensionType(4).sType = "05" '5, 10, 6, 11, 16, 21
        Info.uDimensionType(5).sType = "09" '9, 10, 11
        Info.uDimensionType(6).sType = "10" '9, 10, 11
        Info.uDimensionType(7).sType = "14" '14, 15, 16
        Info.uDimensionType(8).sType = "15" '14, 15, 16
        Info.uDimensionType(9).sType = "19" '19, 20, 21
        Info.uDimensionType(10).sType = "20" '19, 20, 21

        ' Pass-through types get a single height of 0 and 16 lengths, from 60 to 300.
        For i = 0 To 3
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 0 'Только 0
            Info.uDimensionType(i).uHeight(0).iLength = New Integer() {60, 70, 80, 90, 100, 110, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300}
        Next i

        ' The remaining types at 4–10 also get height 0, but 25 lengths reaching 480.
        For i = 4 To 10
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 0 'Нет высоты
            Info.uDimensionType(i).uHeight(0).iLength = New Integer() {60, 70, 80, 90, 100, 110, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300, 320, 340, 360, 380, 400, 420, 440, 460, 480}
        Next i

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Concatenates, in this order: prefix, pass-through marker, height, length, the first two
    ''' characters of the type, and a connection suffix. For sType "09/NS" the pieces are "500",
    ''' "40.", the formatted height and length, "09" and "/BS9". For "04/NS" the connection falls to
    ''' Case Else and becomes "/BS10", the same as every non-pass-through type.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Code = Info.sPrefix

        'Добавляем проходной
        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                Make_Code = Make_Code & "40."
            Case Else
                Make_Code = Make_Code & "30."
        End Select

        'Добавляем высоту
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)

        'Добавляем длину (прибора)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)

        'Добавляем тип и мощность
        Make_Code = Make_Code & Left(uIn.sType, 2)

        'Добавляем подключение
        Select Case uIn.sType
            Case "09/NS", "14/NS", "19/NS"
                Make_Code = Make_Code & "/BS9"
            Case Else
                Make_Code = Make_Code & "/BS10"
        End Select

    End Function

    ''' <summary>
    ''' Returns False when no record is found under the built code, leaving the price fields unset;
    ''' otherwise it fills uOut and returns True. The base code equals the full code here, because
    ''' no separate search code is built for this product.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf

        'Добавляем тип и мощность
        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & vbCrLf
            Case Else
                uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbCrLf
        End Select
        uOut.sDesc = uOut.sDesc & "Высота: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина: " & uIn.iLength & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        Dim i As Integer 'Счетчик
        Dim dbf As DBFields 'Нужно, чтобы найти код в базе

        uOut.sBaseCode = uOut.sCode
        dbf = FindAccessDBCode(uOut.sBaseCode) 'Ищем
        If dbf.sName = Nothing Then Return False

        'Поехали... вычисляем прибор
        uOut.sBaseName = dbf.sName
        uOut.dBasePrice = dbf.dPrice
        uOut.dPrice = dbf.dFullPrice
        uOut.dBasePower = dbf.dPower
        uOut.dNValue = dbf.dNValue
        uOut.dWeight = dbf.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(dbf.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' The counter only numbers lines in the log. The step it labels rounds the database full
        ' price to one decimal, with midpoints away from zero, so 12.25 becomes 12.3.
        i = 2
        '-Шаг 2------------------------------------------------------ 
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc = uOut.sDesc & i.ToString & ") Округление до десятых." & vbCrLf

        '=== Шаг 4. Вывод общей информации о цене. 
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Picks the display name using the same four pass-through types that Make_Code tests.
        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                uOut.sName = "Проходной теплообменник" & Info.sFullName
            Case Else
                uOut.sName = "Теплообменник" & Info.sFullName
        End Select

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class
