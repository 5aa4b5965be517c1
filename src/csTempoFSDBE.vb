''' <summary>
''' Defines the free-standing Tempo DBE radiator model on top of csRendario. Initialize stores the
''' model's feet options, its single colour, connection options and standard lengths, and the other
''' methods read those Info fields. Make_Code and Make_Search_Code both add feet information to the
''' code, and the search code keys the price row on feet type and whether the feet colour is the
''' default. Calculate_All checks the length, prices the base row, adds a top-connection surcharge
''' and runs Calculate_NS and then Calculate_20x_30x_Feets. It finishes by rounding the total and
''' naming the result.
''' </summary>
Public Class csTempoFSDBE
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Replaces Info and LotusInfo each time it is called.
    ''' </summary>
    Public Overrides Sub Initialize()
        Dim i As Integer
        Dim j As Integer

        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Tempo Free-standing DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "TEMF"
        Info.bPossibleNS = True
        Info.sSuffix = "/DBE"

        ReDim Info.sFeet(1)
        Info.sFeet(0) = "AC"
        Info.sFeet(1) = "AL"
        ' The only colour is "101", and the same array serves as the standard list, so every
        ' allowed colour counts as standard.
        Info.sColor = New String() {"101"}
        Info.sStandartColors = Info.sColor
        Info.sFeetColor = RENDARIO_ALL_FEET_COLORS

        ' Height 20 offers only "20 или 70". Heights 30, 40 and 50 also offer "30" and "60", and
        ' there is no "00" option.
        ReDim Info.sConnection(3)
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 30
        Info.sConnection(2).iHeight = 40
        Info.sConnection(3).iHeight = 50

        ReDim Info.sConnection(0).sConnection(0)
        Info.sConnection(0).sConnection(0) = "20 или 70"
        For i = 1 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next

        ' Types 10, 15 and 20 come in heights 20 to 50, and types 11, 16 and 21 in heights 30 to
        ' 50. Every height gets its own copy of the same 16 standard lengths, from 60 to 300.
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10" : Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20" : Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16" : Info.uDimensionType(5).sType = "21"
        For j = 0 To 2
            ReDim Info.uDimensionType(j).uHeight(3)
            Info.uDimensionType(j).uHeight(0).iHeight = 20 : Info.uDimensionType(j).uHeight(1).iHeight = 30
            Info.uDimensionType(j).uHeight(2).iHeight = 40 : Info.uDimensionType(j).uHeight(3).iHeight = 50
            For i = 0 To 3
                Info.uDimensionType(j).uHeight(i).iLength = New Integer() {60, 70, 80, 90, _
                    100, 110, 120, 140, _
                    160, 180, 200, 220, _
                    240, 260, 280, 300}
            Next
        Next
        For j = 3 To 5
            ReDim Info.uDimensionType(j).uHeight(2)
            Info.uDimensionType(j).uHeight(0).iHeight = 30 : Info.uDimensionType(j).uHeight(1).iHeight = 40
            Info.uDimensionType(j).uHeight(2).iHeight = 50
            For i = 0 To 2
                Info.uDimensionType(j).uHeight(i).iLength = New Integer() {60, 70, 80, 90, _
                    100, 110, 120, 140, _
                    160, 180, 200, 220, _
                    240, 260, 280, 300}
            Next
        Next

        LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' The colour digit is always 0 because the single colour is standard. The feet colour appears
    ''' only when it is set and differs from the first entry of Info.sFeetColor. The suffix comes
    ''' last, so "AL", default feet colour, connection "60" and NS give "TEMF0." + height + length +
    ''' type + ".101/AL/60/NS/DBE".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String

        sResult = Info.sPrefix
        sResult = sResult & "0"

        sResult = sResult & "." & Format(uIn.iHeight, RENDARIO_000)
        sResult = sResult & Format(uIn.iLength, RENDARIO_000)
        sResult = sResult & uIn.sType
        sResult = sResult & "." & uIn.sColor

        sResult = sResult & "/" & uIn.sFeet
        If uIn.sFeetColor <> Info.sFeetColor(0) AndAlso uIn.sFeetColor <> Nothing Then sResult = sResult & "/" & uIn.sFeetColor

        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            sResult = sResult & "/" & uIn.sConnection
        End If
        If uIn.bNS Then sResult = sResult & "/NS"

        sResult = sResult & Info.sSuffix

        Return sResult
    End Function

    ''' <summary>
    ''' The feet code is followed by 0 for the default feet colour and 1 for any other. Colour,
    ''' connection and NS are not part of this key.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String

        sResult = Info.sPrefix & "0"

        sResult = sResult & "." & Format(uIn.iHeight, RENDARIO_000)
        sResult = sResult & Format(uIn.iLength, RENDARIO_000)
        sResult = sResult & uIn.sType

        sResult = sResult & "/" & uIn.sFeet
        If uIn.sFeetColor = Info.sFeetColor(0) Then
            sResult = sResult & "0"
        Else
            sResult = sResult & "1"
        End If

        sResult = sResult & Info.sSuffix

        Return sResult
    End Function

    ''' <summary>
    ''' Returns False on an out-of-range length or a failed lookup or helper, leaving a partly
    ''' filled uOut.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLength As Boolean
        Dim iCalculateLength As Integer
        Dim iStep As Integer
        Dim uDBResult As DBFields
        Dim bResult As Boolean
        Dim sAddCode As String
        Dim iSystemHeatPlatesType As Integer

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        iCalculateLength = uIn.iLength
        If bStandartLength = False Then
            ' Non-standard lengths are accepted only from 40 to 300. For example, 45 is mapped
            ' through Find_Max_Closer_Length, while 350 ends pricing.
            If iCalculateLength >= 40 AndAlso iCalculateLength <= 300 Then
                iStep = Find_Max_Closer_Length(uIn.iHeight, iCalculateLength)
            Else
                Return False
            End If

            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & iStep & vbCrLf
            ' The standard length is used only for the search code and is put back before the
            ' lookup.
            uIn.iLength = iStep
        Else
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", стандартный" & vbCrLf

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

        If uIn.sFeet = "AC" Then
            uOut.sDesc = uOut.sDesc & "Ножки: AC, стандартные регулируемые" & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Ножки: AL, нестандартные, удлиненные регулируемые" & vbCrLf
        End If

        ' A missing feet colour becomes the default here, before the search code is built.
        ' Otherwise the comparison in Make_Search_Code would not match the default and would pick
        ' digit 1.
        If uIn.sFeetColor = Nothing Then uIn.sFeetColor = Info.sFeetColor(0)
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            uOut.sDesc = uOut.sDesc & "Цвет ножек: " & uIn.sFeetColor & ", нестандартный" & vbCrLf
        Else
            uOut.sDesc = uOut.sDesc & "Цвет ножек: серый, стандартный" & vbCrLf
        End If

        If uIn.bNS Then uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)

        '// ЗАПУСКАЕМ ПОИСК ПО БД. НАХОДИМ ДАННЫЕ ДЛЯ ШАГА №1
        uIn.iLength = iCalculateLength
        uDBResult = FindAccessDBCode(uOut.sBaseCode)
        If uDBResult.sName = Nothing Then
            Return False
        End If
        uOut.sBaseName = uDBResult.sName
        uOut.dBasePrice = uDBResult.dPrice
        uOut.dPrice = uDBResult.dFullPrice
        uOut.dBasePower = uDBResult.dPower
        uOut.dNValue = uDBResult.dNValue
        uOut.dWeight = uDBResult.dWeight

        If bStandartLength = False Then
            ' The non-standard length surcharge is stated as fixed text in the description and is
            ' not added to the price.
            uOut.sDesc = uOut.sDesc & vbCrLf & "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения." & vbCrLf & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDBResult.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Step 1 is the base price line, so surcharge lines are numbered from 2.
        iStep = 2
        sAddCode = Nothing
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            ' Only heights 30, 40 and 50 map to a surcharge article, matching the heights whose
            ' connection lists include "30" and "60".
            Select Case uIn.iHeight
                Case 30 : sAddCode = "50900.1300100"
                Case 40 : sAddCode = "50900.1300300"
                Case 50 : sAddCode = "50900.1300500"
            End Select

            uDBResult = FindAccessDBCode(sAddCode)
            If uDBResult.sName = Nothing Then
                Return False
            End If

            uOut.dBasePrice = uOut.dBasePrice + uDBResult.dPrice
            uOut.dPrice = uOut.dPrice + uDBResult.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBResult.dWeight
            uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Доплата за верхнее подключение. Код: " & sAddCode & _
                ", цена: " & uDBResult.dFullPrice & " €." & vbCrLf

            iStep = iStep + 1
        End If

        '// ***** ИЩЕМ НС И ВЫЧИТАЕМ
        bResult = Calculate_NS(uIn, uOut, iStep)
        If bResult = False Then Return False

        '// Находим высоту системных пластин биметаллов
        If uIn.iLength >= 40 AndAlso uIn.iLength <= 120 Then
            iSystemHeatPlatesType = 2
        ElseIf uIn.iLength > 120 AndAlso uIn.iLength <= 220 Then
            iSystemHeatPlatesType = 3
        ElseIf uIn.iLength > 220 AndAlso uIn.iLength <= 300 Then
            iSystemHeatPlatesType = 4
        End If

        '// 10, 11, 16, 20, 21 формируют системных и считают напорные
        bResult = Calculate_20x_30x_Feets(uIn, uOut, iStep)
        If bResult = False Then Return False

        ' Rounds to one decimal with midpoint away from zero, so 123.25 becomes 123.3.
        uOut.dPrice = System.Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE

        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        ' The name is marked non-standard when the length is non-standard or NS is requested.
        If bStandartLength And uIn.bNS = False Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function

End Class
