' Describes feet and wall brackets for Rendario Mini radiators, priced by type group, foot kind
' and foot colour rather than by size. Initialize registers four type groups with zero height and
' length, along with the foot kinds and colours. Make_Code and Make_Search_Code turn a selection
' into the full article code and the database key. Calculate_All looks up that key, calls
' Calculate_20x_30x_Feets and rounds the price.
Option Strict Off
Option Explicit On

Public Class csMiniFeet
    Inherits csRendario

    Public Overrides Sub Initialize()

        Info = New csRendario.PRODUCT_DESC()
        LotusInfo = New csRendario.LOTUS_DESC()

        Info.sName = "Mini Feets"
        Info.sFullName = " для радиаторов Rendario Mini"
        Info.sPrefix = "5205"

        ReDim Info.uDimensionType(3)

        'Вообще с ножками все очень сложно, так как присутствует на высоту выступающая часть,
        'но я не вижу, чтобы она как-то влияла на вычисления, так что оставляю без нее...

        Info.uDimensionType(0).sType = "05/06" '5, 6
        Info.uDimensionType(1).sType = "09/10/11" '9, 10, 11
        Info.uDimensionType(2).sType = "14/15/16" '14, 15, 16
        Info.uDimensionType(3).sType = "19/20/21" '19, 20, 21

        ' Height 0 and a single length of 0 keep the dimension grid filled, even though neither
        ' value enters either code.
        For i = 0 To 3
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 0 'Нет высоты
            Info.uDimensionType(i).uHeight(0).iLength = New Integer() {0}
        Next i

        ' Of these kinds, "W" gets the wall-bracket name in Calculate_All, and "FM" is priced from
        ' the "FS" record.
        Info.sFeet = New String() {"FS", "FM", "FL", "AS", "AL", "W"}

        Info.sFeetColor = RENDARIO_ALL_COLORS

        'Инфа для лотуса

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Grouped types such as "14/15/16" and single types such as "15" map to the same group code;
    ''' an unmatched type appends nothing. For sType "15", colour "133" and foot "FM", the code is
    ''' "52050.00000015.133/FM".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Code = Info.sPrefix

        'Добавляем цвет
        Select Case uIn.sFeetColor
            Case "001", "133"
                Make_Code = Make_Code & "0"
            Case Else
                Make_Code = Make_Code & "1"
        End Select

        Make_Code = Make_Code & ".000000"

        'Тип прибора
        Select Case uIn.sType
            Case "05/06", "05", "06"
                Make_Code = Make_Code & "05"
            Case "09/10/11", "09", "10", "11"
                Make_Code = Make_Code & "10"
            Case "14/15/16", "14", "15", "16"
                Make_Code = Make_Code & "15"
            Case "19/20/21", "19", "20", "21"
                Make_Code = Make_Code & "20"
        End Select

        'Добавляем цвет ножки... Мда, тут еще и цвет ножки нужно в Make_Code вворачивать...
        Make_Code = Make_Code & "." & uIn.sFeetColor & "/" & uIn.sFeet

    End Function

    ''' <summary>
    ''' Drops the colour and replaces "FM" with "FS", so both kinds share one database record. The
    ''' same selection gives "52050.00000015/FS".
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Search_Code = Info.sPrefix

        'Добавляем цвет
        Select Case uIn.sFeetColor
            Case "001", "133"
                Make_Search_Code = Make_Search_Code & "0"
            Case Else
                Make_Search_Code = Make_Search_Code & "1"
        End Select

        Make_Search_Code = Make_Search_Code & ".000000"

        'Тип прибора
        Select Case uIn.sType
            Case "05/06", "05", "06"
                Make_Search_Code = Make_Search_Code & "05"
            Case "09/10/11", "09", "10", "11"
                Make_Search_Code = Make_Search_Code & "10"
            Case "14/15/16", "14", "15", "16"
                Make_Search_Code = Make_Search_Code & "15"
            Case "19/20/21", "19", "20", "21"
                Make_Search_Code = Make_Search_Code & "20"
        End Select

        Make_Search_Code = Make_Search_Code & "/"
        If uIn.sFeet = "FM" Then
            Make_Search_Code = Make_Search_Code & "FS" 'для расчетов FM=FS 20.03.11
        Else
            Make_Search_Code = Make_Search_Code & uIn.sFeet
        End If

    End Function

    ''' <summary>
    ''' sCode keeps the chosen foot and colour, while sBaseCode is the lookup key. A missing record
    ''' returns False before any price is set.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sFeetColor
        Select Case uIn.sFeetColor
            Case "001", "133"
                uOut.sDesc = uOut.sDesc & ", стандартный"
            Case Else
                uOut.sDesc = uOut.sDesc & ", нестандартный"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        Dim dbf As DBFields 'Нужно, чтобы найти код в базе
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

        Dim i As Integer

        ' i numbers the log steps. A False from Calculate_20x_30x_Feets stops the calculation
        ' before rounding, and rounding keeps one decimal with midpoints away from zero.
        i = 2

        '-Шаг 2------------------------------------------------------ 
        If Calculate_20x_30x_Feets(uIn, uOut, i) = False Then Return False

        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc = uOut.sDesc & i.ToString & ") Округление до десятых." & vbCrLf

        '=== Шаг 4. Вывод общей информации о цене. 
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Only "W" is named as a wall bracket; every other foot kind is named as a foot, and both
        ' are followed by the common suffix.
        If uIn.sFeet = "W" Then uOut.sName = "Настенный кронштейн" Else uOut.sName = "Ножка"
        uOut.sName = uOut.sName & Info.sFullName
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class
