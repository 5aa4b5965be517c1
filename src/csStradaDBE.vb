''' <summary>
''' Defines the Strada DBE radiator model on top of csRendario. Initialize fills Info and LotusInfo
''' with the model's codes, colours, connection options per height and standard lengths per type and
''' height, and the other methods read those fields. Make_Code builds the full order code, and
''' Make_Search_Code builds the shorter key used to fetch the base price row. Calculate_All ties
''' them together: it checks the length, writes a numbered description and prices the base row from
''' the database. It then adds a top-connection surcharge, hands off to Calculate_20x_30x and
''' Calculate_NS, and rounds the total.
''' </summary>
Public Class csStradaDBE
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each call replaces Info and LotusInfo with new objects, so nothing from an earlier call
    ''' survives.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Strada DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "STRW"
        Info.sSuffix = "/DBE"
        Info.bPossibleDifferentLength = True
        Info.bPossibleNS = True

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "133"}

        ' Connection options are keyed by height. Height 20 offers only "20 или 70" and "00",
        ' while 35, 50 and 95 also offer the top connections "30" and "60".
        ReDim Info.sConnection(3)
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 35
        Info.sConnection(2).iHeight = 50
        Info.sConnection(3).iHeight = 95

        ReDim Info.sConnection(0).sConnection(0)
        Info.sConnection(0).sConnection = New String() {"20 или 70", "00"}

        For i As Integer = 1 To UBound(Info.sConnection)
            Info.sConnection(i).sConnection = New String() {"20 или 70", "30", "60", "00"}
        Next

        ' Each of the five type codes lists the heights it is made in and, for each height, its
        ' standard lengths. For example, type "11" goes up to 240 at height 35 but offers only 60
        ' and 80 at height 95.
        ReDim Info.uDimensionType(4)
        Info.uDimensionType(0).sType = "06"
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 50
        Info.uDimensionType(0).uHeight(0).iLength = New Integer() {60, 80, 100, 120, 160}

        Info.uDimensionType(1).sType = "10"
        ReDim Info.uDimensionType(1).uHeight(0)
        Info.uDimensionType(1).uHeight(0).iHeight = 20
        Info.uDimensionType(1).uHeight(0).iLength = New Integer() {60, 80, 100, 120, 160, 200, 240}

        Info.uDimensionType(2).sType = "11"
        ReDim Info.uDimensionType(2).uHeight(2)
        Info.uDimensionType(2).uHeight(0).iHeight = 35
        Info.uDimensionType(2).uHeight(0).iLength = New Integer() {60, 80, 100, 120, 160, 200, 240}
        Info.uDimensionType(2).uHeight(1).iHeight = 50
        Info.uDimensionType(2).uHeight(1).iLength = New Integer() {60, 80, 100, 120, 160}
        Info.uDimensionType(2).uHeight(2).iHeight = 95
        Info.uDimensionType(2).uHeight(2).iLength = New Integer() {60, 80}

        Info.uDimensionType(3).sType = "16"
        ReDim Info.uDimensionType(3).uHeight(1)
        Info.uDimensionType(3).uHeight(0).iHeight = 50
        Info.uDimensionType(3).uHeight(0).iLength = New Integer() {60, 80, 100, 120, 160}
        Info.uDimensionType(3).uHeight(1).iHeight = 95
        Info.uDimensionType(3).uHeight(1).iLength = New Integer() {60}

        Info.uDimensionType(4).sType = "21"
        ReDim Info.uDimensionType(4).uHeight(0)
        Info.uDimensionType(4).uHeight(0).iHeight = 50
        Info.uDimensionType(4).uHeight(0).iLength = New Integer() {60, 80, 100, 120, 160}

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Worked example: colour "001", type "11", connection "30" and NS give "STRW0." + height and
    ''' length formatted with RENDARIO_000 + "11.001/DBE/30/NS".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String

        sResult = Info.sPrefix

        ' Array.IndexOf returns -1 on no match, so any colour other than "001" or "133" gets digit
        ' 1.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sResult = sResult & "0"
        Else
            sResult = sResult & "1"
        End If

        sResult = sResult & "." & Format(uIn.iHeight, RENDARIO_000)
        sResult = sResult & Format(uIn.iLength, RENDARIO_000)
        sResult = sResult & uIn.sType
        sResult = sResult & "." & uIn.sColor
        sResult = sResult & Info.sSuffix

        ' The standard "20 или 70" connection adds nothing to the code; only the other three codes
        ' are appended.
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Or uIn.sConnection = "00" Then
            sResult = sResult & "/" & uIn.sConnection
        End If

        If uIn.bNS Then sResult = sResult & "/NS"

        Return sResult
    End Function

    ''' <summary>
    ''' Drops colour, connection and NS, keeping only the standard/non-standard colour digit. All
    ''' colours of one class and all connections therefore share one base price row.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String

        sResult = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sResult = sResult & "0"
        Else
            sResult = sResult & "1"
        End If

        sResult = sResult & "." & Format(uIn.iHeight, RENDARIO_000)
        sResult = sResult & Format(uIn.iLength, RENDARIO_000)
        sResult = sResult & uIn.sType
        sResult = sResult & Info.sSuffix

        Return sResult
    End Function

    ''' <summary>
    ''' Returns False when a lookup or helper fails. uOut is ByRef, so on an early return it already
    ''' holds sCode and part of sDesc.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLength As Boolean
        Dim iCalculateLength As Integer
        Dim iStep As Integer
        Dim uDBResult As DBFields
        Dim bResult As Boolean
        Dim dDiff As Double
        Dim sDiffCode As String
        Dim sAddCode As String

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        iCalculateLength = uIn.iLength

        If bStandartLength = False Then
            ' A result of 0 means no usable standard length exists for this height, so pricing
            ' stops.
            iStep = Find_Max_Closer_Length(uIn.iHeight, iCalculateLength)
            If iStep = 0 Then Return False

            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & iStep & vbCrLf

            ' Temporarily swaps in the standard length so the search code matches an existing row.
            ' The requested length is put back before the lookup, so later helpers see what was
            ' ordered.
            uIn.iLength = iStep
        Else
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & ", стандартный"
        Else
            uOut.sDesc = uOut.sDesc & ", нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf

        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection
        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее правое"
            Case "00"
                uOut.sDesc = uOut.sDesc & " (отсутствует), без отверстий в кожухе"
            Case Else
                uOut.sDesc = uOut.sDesc & ", стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf

        If uIn.bNS Then uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)

        '// ЗАПУСКАЕМ ПОИСК ПО БД. НАХОДИМ ДАННЫЕ ДЛЯ ШАГА №1
        uIn.iLength = iCalculateLength
        uDBResult = FindAccessDBCode(uOut.sBaseCode)
        ' A missing sName means the code was not found.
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
            sDiffCode = Nothing
            ' The extra charge for a non-standard length comes back in dDiff. It is only reported
            ' in sWarning and is not added to the price.
            bResult = GetJHLCodes("JHL.WALL_DIFF_LEN", sDiffCode, dDiff)
            If bResult = False Then Return False
            uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить "
            uOut.sWarning = uOut.sWarning & FormatNumber(dDiff, 2, TriState.True) & " € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения."
        End If
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDBResult.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Step 1 is the base price line. Surcharges are numbered from 2, and iStep advances once
        ' for each line added.
        iStep = 2
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            sAddCode = Nothing

            ' Only the heights listed here get a surcharge article. Height 20 is not listed, and
            ' its connection table offers no "30" or "60".
            Select Case uIn.iHeight
                Case "35"
                    sAddCode = "50900.1300200"
                Case "50"
                    sAddCode = "50900.1300500"
                Case "65"
                    sAddCode = "50900.1300800"
                Case "95"
                    sAddCode = "50900.1301200"
            End Select

            uDBResult = FindAccessDBCode(sAddCode)
            If uDBResult.sName = Nothing Then
                Return False
            End If

            ' The surcharge adds to base price, full price and weight, but power is left as it
            ' was.
            uOut.dBasePrice = uOut.dBasePrice + uDBResult.dPrice
            uOut.dPrice = uOut.dPrice + uDBResult.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBResult.dWeight
            uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Доплата за верхнее подключение. Код: " & sAddCode & _
                ", цена: " & uDBResult.dFullPrice & " €." & vbCrLf

            iStep = iStep + 1
        End If

        '// ***** ИЩЕМ МАКСИМАЛЬНЫЕ НС И ВЫЧИТАЕМ Т.К. НАПР-Е
        bResult = Calculate_20x_30x(uIn, uOut, iStep)
        If bResult = False Then Return False
        bResult = Calculate_NS(uIn, uOut, iStep)
        If bResult = False Then Return False

        ' Rounds to one decimal with midpoint away from zero, so 123.25 becomes 123.3.
        uOut.dPrice = System.Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iStep.ToString() & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE

        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        ' The name is marked non-standard if either the length is non-standard or NS is requested.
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
