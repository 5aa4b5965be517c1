''' <summary>
''' Prices a Linea Plus free-standing heat exchanger, which carries feet of a chosen type and
''' colour. Initialize must run first, because it sets the prefix, the six types with their heights
''' and lengths, and the feet options that Calculate_All reads. Calculate_All looks up the base row
''' by a search code that leaves out the feet colour and the NS flag. It then applies the inherited
''' Calculate_NS step and adds a feet-painting charge priced from two more lookups. Finally it
''' applies the inherited feet step and rounds to tenths. A failed lookup or a failed step returns
''' False.
''' </summary>
Public Class csLineaPlusFSHE
    Inherits csRendario

    Sub New()
        MyBase.New()
    End Sub

    Overrides Sub Initialize()
        'Seetings
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Linea Plus FS Heat Exchanger"
        ' sFullName starts with a space because Calculate_All puts a Russian noun in front of it.
        Info.sFullName = " для Rendario Linea Plus FS"
        Info.sPrefix = "HLIF0."
        Info.bPossibleNS = True
        ' There are six single types. Types 10, 15 and 20 get heights 20, 35 and 50. Types 11, 16
        ' and 21 get only 35 and 50. All of them share the 16 lengths from 50 to 280.
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' The order of the feet types matters: sFeet(0) selects "1" in the painting lookup code
        ' below, and any other feet type selects "2".
        Info.sFeet = New String() {"AS", "AL"}
        Info.sFeetColor = RENDARIO_ALL_FEET_COLORS


        Dim tInt As Integer
        Dim tInt2 As Integer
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

        For tInt = 3 To 5
            ReDim Info.uDimensionType(tInt).uHeight(1)
            Info.uDimensionType(tInt).uHeight(0).iHeight = 35
            Info.uDimensionType(tInt).uHeight(1).iHeight = 50

            For tInt2 = 0 To 1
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
    ''' The full code is the prefix, height, length, type, "/" and the feet type. It adds "/colour"
    ''' unless the feet colour is "Grey", then "/NS" when bNS is set. For example, type "16" with
    ''' feet "AL", colour "Grey" and no NS ends in "16/AL".
    ''' </summary>
    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType & "/" & uIn.sFeet
        If uIn.sFeetColor <> "Grey" Then
            Make_Code = Make_Code & "/" & uIn.sFeetColor
        End If

        If uIn.bNS = True Then
            Make_Code = Make_Code & "/NS"
        End If
    End Function

    ''' <summary>
    ''' The search code keeps only the size, type and feet type, so the feet-colour and NS variants
    ''' share one lookup code. The later steps price those differences.
    ''' </summary>
    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType & "/" & uIn.sFeet
    End Function


    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        Dim iLine As Integer

        uOut.sDesc = "Исходные данные..." & Chr(13) & Chr(10)
        ' Make_Code runs here and again for sCode below. Both calls see the same uIn, so they give
        ' the same text.
        uOut.sDesc = uOut.sDesc & "Код: " & Make_Code(uIn) & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & Chr(13) & Chr(10)
        If Not uIn.bNS Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & Chr(13) & Chr(10)
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & Chr(13) & Chr(10)
        End If
        uOut.sDesc = uOut.sDesc & "Высота: " & CStr(uIn.iHeight) & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Длина: " & CStr(uIn.iLength) & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Тип ножек: " & uIn.sFeet & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Цвет ножек: " & uIn.sFeetColor & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        Dim tDB As DBFields = FindAccessDBCode(uOut.sBaseCode)

        ' An empty name means no row matched. The method stops with False, and sCode and sBaseCode
        ' are already set.
        If tDB.sName = vbNullString Then
            Return False
        Else
            uOut.sBaseName = tDB.sName
            uOut.dBasePrice = tDB.dPrice
            uOut.dPrice = tDB.dFullPrice
            uOut.dBasePower = tDB.dPower
            uOut.dNValue = tDB.dNValue
            uOut.dWeight = tDB.dWeight
        End If
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(tDB.dFullPrice, RENDARIO_ROUND) & " €." & Chr(13) & Chr(10)

        iLine = 2

        If Not Calculate_NS(uIn, uOut, iLine) Then
            Return False
        End If


        ' A painting surcharge applies whenever the feet colour differs from the first entry of
        ' Info.sFeetColor. That first entry adds nothing.
        If uIn.sFeetColor <> Info.sFeetColor(0) Then
            Dim dMinus As Double
            Dim dPlus As Double
            Dim iCount As Integer
            Dim dTotalDiff As Double

            ' The number of feet follows the length: 50–110 gives 2, 111–220 gives 3 and 221–280
            ' gives 4. A length outside 50–280 leaves iCount at 0, so the charge is zero.
            If uIn.iLength >= 50 And uIn.iLength <= 110 Then
                iCount = 2
            ElseIf uIn.iLength > 110 And uIn.iLength <= 220 Then
                iCount = 3
            ElseIf uIn.iLength > 220 And uIn.iLength <= 280 Then
                iCount = 4
            End If

            ' The asterisk becomes "1" for sFeet(0) and "2" otherwise, which gives
            ' "52011.00000010" or "52021.00000010" for the first lookup.
            Dim sTempCode As String = "520*1.00000010"

            If uIn.sFeet = Info.sFeet(0) Then
                sTempCode = Replace(sTempCode, "*", "1")
            Else
                sTempCode = Replace(sTempCode, "*", "2")
            End If


            tDB = FindAccessDBCode(sTempCode)

            If tDB.sName = vbNullString Then
                Return False
            End If

            dPlus = tDB.dFullPrice

            ' Replace changes every "1." to "0.". In the two codes above that happens once, giving
            ' "52010.00000010" or "52020.00000010" for the second lookup.
            sTempCode = Replace(sTempCode, "1.", "0.")

            tDB = FindAccessDBCode(sTempCode)

            If tDB.sName = vbNullString Then
                Return False
            End If

            dMinus = tDB.dFullPrice

            ' The charge is the difference between the two prices times the number of feet. For
            ' example, 12.50 minus 10.00 with 3 feet adds 7.50.
            dTotalDiff = (dPlus - dMinus) * iCount

            uOut.dPrice = uOut.dPrice + dTotalDiff
            uOut.sDesc = uOut.sDesc & iLine.ToString() & ") Доплата за покраску ножек: " & Format$(dTotalDiff, RENDARIO_ROUND) & " €." & Chr(13) & Chr(10)

            ' iLine advances only when the painting line was written, so the numbering of later
            ' steps stays consecutive.
            iLine = iLine + 1

        End If

        ' Runs after the painting charge, so it sees dPrice with that charge included.
        If Not Calculate_20x_30x_Feets(uIn, uOut, iLine) Then
            Return False
        End If

        ' Rounds once, at the end, to one decimal, with halves going away from zero: 84.25 becomes
        ' 84.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLine.ToString & ") Округление до десятых." & Chr(13) & Chr(10)

        uOut.sDesc = uOut.sDesc & CALC_LINE

        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        If Not uIn.bNS Then
            ' The name is a Russian noun, plain or pass-through depending on bNS, joined to
            ' sFullName, which supplies the space.
            uOut.sName = "Теплообменник" & Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" & Info.sFullName
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function

End Class
