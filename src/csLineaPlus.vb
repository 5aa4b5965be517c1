''' <summary>
''' Wall-mounted model offering every colour in RENDARIO_ALL_COLORS, of which only "001" and "133"
''' are standard; heights 20 to 95.
''' </summary>
Public Class csLineaPlus
    Inherits CalleTix.csRendario

    ''' <summary>
    ''' Fills the catalogue tables read by Make_Code and Calculate_All; ReDim x(n) gives n+1
    ''' entries.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = New CalleTix.csRendario.PRODUCT_DESC
        LotusInfo = New CalleTix.csRendario.LOTUS_DESC

        Info.sName = "Linea Plus Wall"
        Info.sFullName = "Радиатор Rendario Linea Plus Wall"
        Info.sPrefix = "LINW"
        Info.bPossibleDifferentLength = True
        Info.bPossibleNS = True

        ' Every colour is selectable, but only "001" and "133" count as standard for the code
        ' digit and the description.
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String(1) {"001", "133"}

        ReDim Info.sConnection(4)

        ' Five connection entries, one per height from 20 to 95.
        Info.sConnection(0).iHeight = 20
        Info.sConnection(1).iHeight = 35
        Info.sConnection(2).iHeight = 50
        Info.sConnection(3).iHeight = 65
        Info.sConnection(4).iHeight = 95

        ' Height 20 gets only the standard connection, so no upper-connection surcharge is offered
        ' for it.
        ReDim Info.sConnection(0).sConnection(0)
        Info.sConnection(0).sConnection(0) = "20 или 70"

        Dim i As Integer
        ' Starts at 1 to skip height 20, giving heights 35 to 95 the two upper-connection options
        ' as well.
        For i = 1 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next i

        ' Six types: the first three (10, 15, 20) include height 20, and the last three (11, 16,
        ' 21) start at 35.
        ReDim Info.uDimensionType(5)

        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"

        ' Fills the grid for the three types that have all five heights.
        For j = 0 To 2
            ReDim Info.uDimensionType(j).uHeight(4)

            Info.uDimensionType(j).uHeight(0).iHeight = 20
            Info.uDimensionType(j).uHeight(1).iHeight = 35
            Info.uDimensionType(j).uHeight(2).iHeight = 50
            Info.uDimensionType(j).uHeight(3).iHeight = 65
            Info.uDimensionType(j).uHeight(4).iHeight = 95

            ' Heights 20, 35, 50 and 65 (indexes 0..3) allow sixteen lengths, from 50 to 280.
            For i = 0 To 3
                ReDim Info.uDimensionType(j).uHeight(i).iLength(15)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 50
                Info.uDimensionType(j).uHeight(i).iLength(1) = 60
                Info.uDimensionType(j).uHeight(i).iLength(2) = 70
                Info.uDimensionType(j).uHeight(i).iLength(3) = 80
                Info.uDimensionType(j).uHeight(i).iLength(4) = 90
                Info.uDimensionType(j).uHeight(i).iLength(5) = 100
                Info.uDimensionType(j).uHeight(i).iLength(6) = 110
                Info.uDimensionType(j).uHeight(i).iLength(7) = 120
                Info.uDimensionType(j).uHeight(i).iLength(8) = 140
                Info.uDimensionType(j).uHeight(i).iLength(9) = 160
                Info.uDimensionType(j).uHeight(i).iLength(10) = 180
                Info.uDimensionType(j).uHeight(i).iLength(11) = 200
                Info.uDimensionType(j).uHeight(i).iLength(12) = 220
                Info.uDimensionType(j).uHeight(i).iLength(13) = 240
                Info.uDimensionType(j).uHeight(i).iLength(14) = 260
                Info.uDimensionType(j).uHeight(i).iLength(15) = 280
            Next i

            ' Height 95 is limited to eight lengths from 60 to 140; Calculate_All applies the same
            ' limit to nonstandard lengths.
            ReDim Info.uDimensionType(j).uHeight(4).iLength(7)
            Info.uDimensionType(j).uHeight(4).iLength(0) = 60
            Info.uDimensionType(j).uHeight(4).iLength(1) = 70
            Info.uDimensionType(j).uHeight(4).iLength(2) = 80
            Info.uDimensionType(j).uHeight(4).iLength(3) = 90
            Info.uDimensionType(j).uHeight(4).iLength(4) = 100
            Info.uDimensionType(j).uHeight(4).iLength(5) = 110
            Info.uDimensionType(j).uHeight(4).iLength(6) = 120
            Info.uDimensionType(j).uHeight(4).iLength(7) = 140
        Next j

        ' These types are named only after the first loop, because that loop fills indexes 0..2
        ' alone.
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"

        ' Types 11, 16 and 21 have four heights, so index 3 here is height 95 rather than 65.
        For j = 3 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(j).uHeight(3)

            Info.uDimensionType(j).uHeight(0).iHeight = 35
            Info.uDimensionType(j).uHeight(1).iHeight = 50
            Info.uDimensionType(j).uHeight(2).iHeight = 65
            Info.uDimensionType(j).uHeight(3).iHeight = 95

            ' Indexes 0..2 are heights 35, 50 and 65, each with the sixteen lengths 50 to 280.
            For i = 0 To 2
                ReDim Info.uDimensionType(j).uHeight(i).iLength(15)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 50
                Info.uDimensionType(j).uHeight(i).iLength(1) = 60
                Info.uDimensionType(j).uHeight(i).iLength(2) = 70
                Info.uDimensionType(j).uHeight(i).iLength(3) = 80
                Info.uDimensionType(j).uHeight(i).iLength(4) = 90
                Info.uDimensionType(j).uHeight(i).iLength(5) = 100
                Info.uDimensionType(j).uHeight(i).iLength(6) = 110
                Info.uDimensionType(j).uHeight(i).iLength(7) = 120
                Info.uDimensionType(j).uHeight(i).iLength(8) = 140
                Info.uDimensionType(j).uHeight(i).iLength(9) = 160
                Info.uDimensionType(j).uHeight(i).iLength(10) = 180
                Info.uDimensionType(j).uHeight(i).iLength(11) = 200
                Info.uDimensionType(j).uHeight(i).iLength(12) = 220
                Info.uDimensionType(j).uHeight(i).iLength(13) = 240
                Info.uDimensionType(j).uHeight(i).iLength(14) = 260
                Info.uDimensionType(j).uHeight(i).iLength(15) = 280
            Next i

            ' Index 3 (height 95) gets the shorter 60..140 list.
            ReDim Info.uDimensionType(j).uHeight(3).iLength(7)
            Info.uDimensionType(j).uHeight(3).iLength(0) = 60
            Info.uDimensionType(j).uHeight(3).iLength(1) = 70
            Info.uDimensionType(j).uHeight(3).iLength(2) = 80
            Info.uDimensionType(j).uHeight(3).iLength(3) = 90
            Info.uDimensionType(j).uHeight(3).iLength(4) = 100
            Info.uDimensionType(j).uHeight(3).iLength(5) = 110
            Info.uDimensionType(j).uHeight(3).iLength(6) = 120
            Info.uDimensionType(j).uHeight(3).iLength(7) = 140
        Next j

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Builds the code in the same layout as the other model, with prefix LINW. Example: colour
    ''' "133" gives "LINW0.", any other colour gives "LINW1.", and connection "30" with NS appends
    ''' "/30/NS".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As CalleTix.csRendario.IN_PRODUCT_DESC) As String

        Dim strOut As String = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            strOut = strOut + "0"
        Else
            strOut = strOut + "1"
        End If

        strOut = strOut + "." + Format(uIn.iHeight, RENDARIO_000)
        strOut = strOut + Format(uIn.iLength, RENDARIO_000)
        strOut = strOut + uIn.sType
        strOut = strOut + "." + uIn.sColor

        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then strOut = strOut + "/" + uIn.sConnection

        If uIn.bNS Then strOut = strOut + "/NS"

        Make_Code = strOut
    End Function

    ''' <summary>
    ''' Returns False, leaving uOut incomplete, when the length is out of range, a database code or
    ''' the fee setting is missing, or either surcharge helper fails.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As CalleTix.csRendario.IN_PRODUCT_DESC, ByRef uOut As CalleTix.csRendario.OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." + vbCrLf
        uOut.sDesc = uOut.sDesc + "Код: " + uOut.sCode + vbCrLf
        uOut.sDesc = uOut.sDesc + "Наименование: " + Info.sName + vbCrLf
        uOut.sDesc = uOut.sDesc + "Тип прибора: " + uIn.sType + vbCrLf
        uOut.sDesc = uOut.sDesc + "Высота прибора: " + CStr(uIn.iHeight) + vbCrLf

        'Lenght
        Dim bl As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' Keeps the requested length while a catalogue length stands in for the base-code search.
        Dim iOldLenght As Integer = uIn.iLength
        Dim iNewLen As Integer

        If Not bl Then
            ' Example: height 50, length 150 is accepted and mapped by Find_Max_Closer_Length.
            ' Height 95, length 150 fails the check below, and length 300 fails here for every
            ' height.
            If iOldLenght >= 50 And iOldLenght <= 280 Then
                Select Case uIn.iHeight
                    Case 20, 35, 50, 65
                        iNewLen = Find_Max_Closer_Length(uIn.iHeight, iOldLenght)
                    Case 95
                        If iOldLenght >= 60 And iOldLenght <= 140 Then
                            iNewLen = Find_Max_Closer_Length(uIn.iHeight, iOldLenght)
                        Else
                            Return False
                        End If
                End Select
            Else
                Return False
            End If

            uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", нестандартная" + vbCrLf
            uOut.sDesc = uOut.sDesc + "Длина прибора, используемая для вычислений: " + CStr(iNewLen) + vbCrLf

            ' Makes Make_Search_Code produce the code of a catalogue item that exists in the price
            ' table.
            uIn.iLength = iNewLen
        Else
            uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", стандартная" + vbCrLf
        End If

        'Color
        uOut.sDesc = uOut.sDesc + "Цвет: " + uIn.sColor + ", "
        ' Uses the same standard-colour test as Make_Code, so "стандартный" matches code digit 0.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + "стандартный"
        Else
            uOut.sDesc = uOut.sDesc + "нестандартный"
        End If

        uOut.sDesc = uOut.sDesc + vbCrLf

        'Connection
        uOut.sDesc = uOut.sDesc + "Подключение: " + uIn.sConnection + ", "
        ' "30" is upper-left and "60" is upper-right; anything else is described as standard.
        Select Case uIn.sConnection
            Case "30"
                uOut.sDesc = uOut.sDesc + "нестандартное, верхнее левое"
            Case "60"
                uOut.sDesc = uOut.sDesc + "нестандартное, верхнее правое"
            Case Else
                uOut.sDesc = uOut.sDesc + "стандартное"
        End Select
        uOut.sDesc = uOut.sDesc + vbCrLf 'CRLF

        'NS
        If uIn.bNS Then
            uOut.sDesc = uOut.sDesc + "Теплообменник: нестандартный, проходной" + vbCrLf 'CRLF
        End If

        uOut.sDesc = uOut.sDesc + CALC_METHOD

        'Find Base code
        uOut.sBaseCode = Make_Search_Code(uIn)

        ' Puts the requested length back before the surcharge helpers read uIn.
        uIn.iLength = iOldLenght

        Dim uFields As DBFields = FindAccessDBCode(uOut.sBaseCode)
        ' An empty name means the base code has no database record.
        If uFields.sName = vbNullString Then Return False

        uOut.sBaseName = uFields.sName
        uOut.dBasePrice = uFields.dPrice
        uOut.dPrice = uFields.dFullPrice
        uOut.dBasePower = uFields.dPower
        uOut.dNValue = uFields.dNValue
        uOut.dWeight = uFields.dWeight

        ' A nonstandard length adds a per-batch fee to the warning text only; dPrice is not
        ' changed.
        If Not bl Then
            Dim str As String = vbNullString
            Dim buff As Double
            Dim bFound As Boolean
            ' Reads the fee amount into buff; if the setting is absent, the whole calculation
            ' fails even though the base item was found.
            bFound = GetJHLCodes("JHL.WALL_DIFF_LEN", str, buff)
            If Not bFound Then Return False

            uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить "
            ' Formats the fee with two decimals and a leading zero for amounts under one.
            uOut.sWarning = uOut.sWarning + FormatNumber(buff, 2, TriState.True, TriState.UseDefault, TriState.UseDefault) + " € за каждую партию, одинаковую по длине. Количество приборов в партии не имеет значения."
        End If

        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(uFields.dFullPrice, RENDARIO_ROUND) + " €." + vbCrLf 'EURO

        ' Step numbering starts at 2 and is shared by the upper-connection step,
        ' Calculate_20x_30x, Calculate_NS and the rounding line.
        Dim i As Integer = 2
        'Up connection
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            Dim str As String = vbNullString
            ' Height 20 has no case here; Initialize offers only the standard connection for it.
            Select Case uIn.iHeight
                Case "35"
                    If uIn.sConnection = "30" Then
                        str = "50900.1300202"
                    Else
                        ' Height 35 is the only height whose surcharge code depends on the side.
                        If uIn.sConnection = "60" Then str = "50900.1300201"
                    End If
                Case "50"
                    str = "50900.1300500"
                Case "65"
                    str = "50900.1300800"
                Case "95"
                    str = "50900.1301200"
            End Select

            uFields = FindAccessDBCode(str)
            If uFields.sName = vbNullString Then Return False

            ' The surcharge raises base price, full price and weight; power and n-value stay those
            ' of the base item.
            uOut.dBasePrice = uOut.dBasePrice + uFields.dPrice
            uOut.dPrice = uOut.dPrice + uFields.dFullPrice
            uOut.dWeight = uOut.dWeight + uFields.dWeight

            uOut.sDesc = uOut.sDesc + i.ToString + ") Доплата за верхнее подключение. Код: " + str + ", цена: " + CStr(uFields.dFullPrice) + " €." + vbCrLf 'EURO

            i = i + 1
        End If

        'x0
        If Not Calculate_20x_30x(uIn, uOut, i) Then Return False

        'NS
        If Not Calculate_NS(uIn, uOut, i) Then Return False

        ' Rounds to one decimal with midpoints away from zero, so 10.25 becomes 10.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc = uOut.sDesc + i.ToString + ") Округление до десятых." + vbCrLf 'ROUND
        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO

        ' Any nonstandard length or the NS option adds the "(нестандартный)" mark to the name.
        If bl And Not uIn.bNS Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName + " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
End Class
