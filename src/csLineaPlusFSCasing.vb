''' <summary>
''' Prices a Rendario Linea Plus free-standing casing, builds its product codes and writes a
''' numbered calculation text in Russian. Initialize fills Info with the types, heights, lengths and
''' standard colours, and LotusInfo with the group labels. The code builders and Calculate_All read
''' these, so Initialize must run before them. Calculate_All takes the requested length and, only
''' while it builds the search code, swaps a non-standard length for a catalogue length. It then
''' reads the base price by that code, hands off to the inherited Calculate_30x_20x step and rounds
''' the price. It returns False when the length is out of range, the lookup finds nothing or the
''' inherited step fails.
''' </summary>
Public Class csLineaPlusFSCasing
    Inherits csRendario

    Sub New()
        MyBase.New()
    End Sub

    Overrides Sub Initialize()
        'Seetings
        Info = New PRODUCT_DESC
        ' LotusInfo holds the group and discount labels, which Calculate_All copies onto every
        ' successful result at its end.
        LotusInfo = New LOTUS_DESC

        Info.sName = "Linea Plus Free-standing Casing"
        Info.sFullName = "Кожух для радиатора Rendario Linea Plus Free-standing"
        Info.sPrefix = "CLIF"
        Info.bPossibleDifferentLength = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' A colour listed here puts "0" after the prefix in both codes and is described as
        ' standard. Any other colour puts "1".
        Info.sStandartColors = New String() {"001", "133"}
        ' ReDim(2) gives three entries, indexes 0 to 2. Each type is a pair such as "10/11", and
        ' both codes keep only its first two characters.
        ReDim Info.uDimensionType(2)
        Info.uDimensionType(0).sType = "10/11"
        Info.uDimensionType(1).sType = "15/16"
        Info.uDimensionType(2).sType = "20/21"

        Dim tInt As Integer
        Dim tInt2 As Integer
        ' Every type gets the same three heights (20, 35, 50) and the same 16 lengths from 50 to
        ' 280. Lengths step by 10 up to 120 and by 20 after that. ReDim creates each nested array
        ' before it is filled.
        For tInt = 0 To 2
            ReDim Info.uDimensionType(tInt).uHeight(2)
            Info.uDimensionType(tInt).uHeight(0).iHeight = 20
            Info.uDimensionType(tInt).uHeight(1).iHeight = 35
            Info.uDimensionType(tInt).uHeight(2).iHeight = 50

            For tInt2 = 0 To 2
                ReDim Info.uDimensionType(tInt).uHeight(tInt2).iLength(15)
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(0) = 50
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(1) = 60
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(2) = 70
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(3) = 80
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(4) = 90
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(5) = 100
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(6) = 110
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(7) = 120
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(8) = 140
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(9) = 160
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(10) = 180
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(11) = 200
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(12) = 220
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(13) = 240
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(14) = 260
                Info.uDimensionType(tInt).uHeight(tInt2).iLength(15) = 280
            Next tInt2

        Next tInt

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub


    ''' <summary>
    ''' Builds the full code from the prefix, the colour flag, a dot, the formatted height and
    ''' length, the first two characters of the type, a dot and the colour. For colour "001" and
    ''' type "15/16" the code starts "CLIF0." and ends "15.001".
    ''' </summary>
    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Code = Make_Code & "0"
        Else
            Make_Code = Make_Code & "1"
        End If
        Make_Code = Make_Code & "." & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & Left$(uIn.sType, 2)
        Make_Code = Make_Code & "." & uIn.sColor
    End Function

    ''' <summary>
    ''' Matches Make_Code without the trailing colour, so every colour of one size gives the same
    ''' search code. Calculate_All looks prices up by this code.
    ''' </summary>
    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Search_Code = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Search_Code = Make_Search_Code & "0"
        Else
            Make_Search_Code = Make_Search_Code & "1"
        End If
        Make_Search_Code = Make_Search_Code & "." & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Left$(uIn.sType, 2)
    End Function

    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        Dim b As Boolean
        Dim iTempLenght As Integer

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & Chr(13) & Chr(10)


        ' b is used three times: for the length line, for the surcharge note and for the choice of
        ' name.
        b = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        Dim iSourceLength As Integer = uIn.iLength

        If Not b Then
            ' Only lengths from 50 to 280, the bounds of the length table, are substituted.
            ' Outside that range the method returns False, and uOut holds only the code and the
            ' partial description.
            If iSourceLength >= 50 And iSourceLength <= 280 Then
                iTempLenght = Find_Max_Closer_Length(uIn.iHeight, iSourceLength)
            Else
                Return False
            End If

            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & CStr(uIn.iLength) & ", нестандартная" & Chr(13) & Chr(10)
            uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений: " & CStr(iTempLenght) & Chr(13) & Chr(10)
            ' uIn carries the substituted length only for Make_Search_Code below. The description
            ' already shows the requested length.
            uIn.iLength = iTempLenght
        Else
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & CStr(uIn.iLength) & ", стандартная" & Chr(13) & Chr(10)
        End If

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & "стандартный"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf


        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Restores the requested length, so Calculate_30x_20x and the later steps see that length
        ' and not the catalogue one.
        uIn.iLength = iSourceLength
        Dim tDB As DBFields = FindAccessDBCode(uOut.sBaseCode)

        ' An empty name means no row matched the search code, so the calculation stops with False.
        If tDB.sName = vbNullString Then
            Return False
        Else
            uOut.sBaseName = tDB.sName
            uOut.dBasePrice = tDB.dPrice
            ' dPrice starts from the full price of the row, and the later steps then adjust it.
            uOut.dPrice = tDB.dFullPrice
            uOut.dBasePower = tDB.dPower
            uOut.dNValue = tDB.dNValue
            uOut.dWeight = tDB.dWeight
        End If

        If Not b Then
            ' The batch surcharge for a non-standard length appears only as text. dPrice is not
            ' changed here.
            uOut.sDesc = uOut.sDesc & vbCrLf & "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." & vbCrLf & vbCrLf
        End If


        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(tDB.dFullPrice, RENDARIO_ROUND) & " €." & Chr(13) & Chr(10)

        ' iLine numbers the steps added to sDesc and starts at 2. It is passed to
        ' Calculate_30x_20x so those steps follow on, and the rounding line prints whatever value
        ' it holds afterwards.
        Dim iLine As Integer = 2

        If Not Calculate_20x_30x(uIn, uOut, iLine) Then
            Return False
        End If

        ' Rounds to one decimal, with halves going away from zero: 123.46 becomes 123.5 and 123.44
        ' becomes 123.4.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLine.ToString() & ") Округление до десятых." & Chr(13) & Chr(10)

        uOut.sDesc = uOut.sDesc & CALC_LINE

        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        If b Then
            uOut.sName = Info.sFullName
        Else
            ' A non-standard length is marked in the name, so the item can be told apart from the
            ' standard casing.
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function


End Class
