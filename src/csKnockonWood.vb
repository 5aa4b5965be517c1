''' <summary>
''' Defines one radiator model's catalogue and its price calculation. Initialize must run first,
''' because every other method reads the Info and LotusInfo it fills: colours, connection options
''' per height, and the lengths each type and height allows. Make_Code turns an input description
''' into an article code. Calculate_All builds that code and writes a step-by-step description into
''' uOut.sDesc. For the lookup it maps a nonstandard length to a catalogue length, then looks up the
''' base item, adds any upper-connection surcharge and the Calculate_NS step, and rounds the total.
''' It returns False whenever a length is out of range or a lookup finds nothing.
''' </summary>
Public Class csKnockonwood
    Inherits CalleTix.csRendario

    ''' <summary>
    ''' Fills the catalogue tables that Make_Code and Calculate_All read; each ReDim sets an upper
    ''' bound, so ReDim x(2) makes three entries.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = New CalleTix.csRendario.PRODUCT_DESC
        LotusInfo = New CalleTix.csRendario.LOTUS_DESC

        Info.sName = "Knockonwood"
        Info.sFullName = "Радиатор Rendario Knockonwood"
        Info.sPrefix = "KNOW"
        Info.bPossibleDifferentLength = False
        Info.bPossibleNS = True

        ' Nine selectable colours; the four in sStandartColors choose the "0" code digit and the
        ' "first" category, and the other five choose "1" and "second".
        Info.sColor = New String(8) {"700", "720", "760", "740", "701", "721", "710", "702", "780"}
        Info.sStandartColors = New String(3) {"700", "720", "760", "740"}

        ReDim Info.sConnection(2)

        Info.sConnection(0).iHeight = 30
        Info.sConnection(1).iHeight = 55
        Info.sConnection(2).iHeight = 80

        Dim i As Integer
        ' Every height gets the same three connection choices; only "30" and "60" change the
        ' article code and trigger a surcharge.
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "20 или 70"
            Info.sConnection(i).sConnection(1) = "30"
            Info.sConnection(i).sConnection(2) = "60"
        Next i

        ReDim Info.uDimensionType(4)

        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10"
        Info.uDimensionType(2).sType = "11"
        Info.uDimensionType(3).sType = "15"
        Info.uDimensionType(4).sType = "16"

        ' Each of the five types shares one height/length grid, so a new type needs no other
        ' change here.
        For j = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(j).uHeight(2)

            Info.uDimensionType(j).uHeight(0).iHeight = 30
            Info.uDimensionType(j).uHeight(1).iHeight = 55
            Info.uDimensionType(j).uHeight(2).iHeight = 80

            ' Indexes 0 and 1 are heights 30 and 55, each allowing seven lengths from 60 to 220.
            For i = 0 To 1
                ReDim Info.uDimensionType(j).uHeight(i).iLength(6)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 60
                Info.uDimensionType(j).uHeight(i).iLength(1) = 80
                Info.uDimensionType(j).uHeight(i).iLength(2) = 100
                Info.uDimensionType(j).uHeight(i).iLength(3) = 120
                Info.uDimensionType(j).uHeight(i).iLength(4) = 140
                Info.uDimensionType(j).uHeight(i).iLength(5) = 180
                Info.uDimensionType(j).uHeight(i).iLength(6) = 220
            Next i

            ' Height 80 (index 2) is shorter, allowing only 60 to 120; Calculate_All enforces the
            ' same limit for nonstandard lengths.
            ReDim Info.uDimensionType(j).uHeight(2).iLength(3)
            Info.uDimensionType(j).uHeight(2).iLength(0) = 60
            Info.uDimensionType(j).uHeight(2).iLength(1) = 80
            Info.uDimensionType(j).uHeight(2).iLength(2) = 100
            Info.uDimensionType(j).uHeight(2).iLength(3) = 120
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Example: colour "701", connection "60", NS set gives "KNOW1." + height + length + type +
    ''' ".701/60/NS"; colour "700" with connection "20 или 70" gives "KNOW0..." with no suffix.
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
    ''' Returns False without finishing uOut if the length is out of range for the height, or if the
    ''' base or surcharge code is missing from the database.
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
        ' Keeps the requested length, because uIn.iLength is swapped for a catalogue length only
        ' while the search code is built.
        Dim iOldLenght As Integer = uIn.iLength
        Dim iNewLen As Integer

        If Not bl Then
            If iOldLenght >= 60 And iOldLenght <= 220 Then
                Select Case uIn.iHeight
                    Case 30, 55
                        iNewLen = Find_Max_Closer_Length(uIn.iHeight, iOldLenght)
                    Case 80
                        If iOldLenght >= 60 And iOldLenght <= 120 Then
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

            ' Makes Make_Search_Code build the code of a catalogue item that exists in the price
            ' table.
            uIn.iLength = iNewLen
        Else
            uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", стандартная" + vbCrLf
        End If

        'Color
        uOut.sDesc = uOut.sDesc + "Деревянный кожух: " + uIn.sColor + ", категория - "
        ' Uses the same standard-colour test as Make_Code, so the category text always matches the
        ' code's 0/1 digit.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + "первая"
        Else
            uOut.sDesc = uOut.sDesc + "вторая"
        End If
        uOut.sDesc = uOut.sDesc + vbCrLf

        'Connection
        uOut.sDesc = uOut.sDesc + "Подключение: " + uIn.sConnection + ", "
        ' "30" is top-left and "60" is top-right; any other value, including "20 или 70", is
        ' reported as standard.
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

        ' Restores the requested length before the surcharge and Calculate_NS steps read uIn.
        uIn.iLength = iOldLenght

        Dim uFields As DBFields = FindAccessDBCode(uOut.sBaseCode)
        ' An empty name means the code was not found, so no price can be given.
        If uFields.sName = vbNullString Then Return False

        uOut.sBaseName = uFields.sName
        uOut.dBasePrice = uFields.dPrice
        uOut.dPrice = uFields.dFullPrice
        uOut.dBasePower = uFields.dPower
        uOut.dNValue = uFields.dNValue
        uOut.dWeight = uFields.dWeight

        ' For this model a nonstandard length only adds a warning; no extra amount is added to the
        ' price.
        If Not bl Then uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. К рассчитанной цене прибора будет применена специальная наценка. Информация о величине наценки доступна только по запросу на заводе."

        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(uFields.dFullPrice, RENDARIO_ROUND) + " €." + vbCrLf

        ' Numbers the description steps from 2; each surcharge step increments it, and
        ' Calculate_NS and the rounding line continue the sequence.
        Dim i As Integer = 2
        'Up connection
        If uIn.sConnection = "30" Or uIn.sConnection = "60" Then
            Dim str As String = vbNullString
            ' Picks the surcharge code by height; only height 30 also depends on the side.
            Select Case uIn.iHeight
                Case "30"
                    If uIn.sConnection = "30" Then
                        str = "50900.1300101"
                    Else
                        str = "50900.1300102"
                    End If
                Case "55"
                    str = "50900.1300600"
                Case "80"
                    str = "50900.1301000"
            End Select

            uFields = FindAccessDBCode(str)
            If uFields.sName = vbNullString Then Return False

            ' Adds the surcharge to base price, full price and weight; power and n-value stay
            ' those of the base item.
            uOut.dBasePrice = uOut.dBasePrice + uFields.dPrice
            uOut.dPrice = uOut.dPrice + uFields.dFullPrice
            uOut.dWeight = uOut.dWeight + uFields.dWeight

            uOut.sDesc = uOut.sDesc + i.ToString + ") Доплата за верхнее подключение (" + str + "): " + CStr(uFields.dFullPrice) + " €." + vbCrLf

            i = i + 1
        End If

        'NS
        If Not Calculate_NS(uIn, uOut, i) Then Return False

        ' Example: 10.25 rounds to 10.3; with the default banker's rounding it would become 10.2.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc + i.ToString + ") Округление до десятых." + vbCrLf
        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO

        ' Marks the name nonstandard when either the length is nonstandard or the NS option is
        ' chosen.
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
