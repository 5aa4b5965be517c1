''' <summary>
''' Prices a Mini Canal floor duct casing. Initialize fills Info with five type codes whose height
''' sets differ and a shared list of 25 standard lengths. Calculate_All checks the requested length:
''' a non-standard one from 70 to 490 is priced at the length Find_Max_Closer_Length returns plus a
''' fixed surcharge row, and one outside that range fails. The key from Make_Search_Code uses the
''' substituted length while sCode from Make_Code keeps the requested one, so uIn.iLength is swapped
''' and restored between those calls.
''' </summary>
Public Class csMiniCanalCasing
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing        'clean
        LotusInfo = Nothing   'clean

        Info.sName = "Mini Canal Floor Duct"
        Info.sFullName = "Кожух для радиаторов Rendario Mini Canal"
        ' The prefix ends with a dot and is shared by Make_Code and Make_Search_Code, which build
        ' identical strings from the same fields.
        Info.sPrefix = "76010."

        Info.bPossibleDifferentLength = True

        ' Five type entries are allocated here and filled in three groups below: "14", then "18",
        ' then "26", "34" and "42", each group with its own heights.
        ReDim Info.uDimensionType(4)
        Info.uDimensionType(0).sType = "14"

        Dim ii As Integer
        ' Type "14" gets three heights: 9, 11 and 14.
        For ii = 0 To 0
            ReDim Info.uDimensionType(ii).uHeight(2)

            Info.uDimensionType(ii).uHeight(0).iHeight = 9
            Info.uDimensionType(ii).uHeight(1).iHeight = 11
            Info.uDimensionType(ii).uHeight(2).iHeight = 14

            Dim jj As Integer
            ' The 25 standard lengths run from 70 to 130 in steps of 10, then from 150 to 490 in
            ' steps of 20; 140, for example, is not among them.
            For jj = 0 To 2
                'Обычная длина
                ReDim Info.uDimensionType(ii).uHeight(jj).iLength(24)
                Info.uDimensionType(ii).uHeight(jj).iLength(0) = 70
                Info.uDimensionType(ii).uHeight(jj).iLength(1) = 80
                Info.uDimensionType(ii).uHeight(jj).iLength(2) = 90
                Info.uDimensionType(ii).uHeight(jj).iLength(3) = 100
                Info.uDimensionType(ii).uHeight(jj).iLength(4) = 110
                Info.uDimensionType(ii).uHeight(jj).iLength(5) = 120
                Info.uDimensionType(ii).uHeight(jj).iLength(6) = 130
                Info.uDimensionType(ii).uHeight(jj).iLength(7) = 150
                Info.uDimensionType(ii).uHeight(jj).iLength(8) = 170
                Info.uDimensionType(ii).uHeight(jj).iLength(9) = 190
                Info.uDimensionType(ii).uHeight(jj).iLength(10) = 210
                Info.uDimensionType(ii).uHeight(jj).iLength(11) = 230
                Info.uDimensionType(ii).uHeight(jj).iLength(12) = 250
                Info.uDimensionType(ii).uHeight(jj).iLength(13) = 270
                Info.uDimensionType(ii).uHeight(jj).iLength(14) = 290
                Info.uDimensionType(ii).uHeight(jj).iLength(15) = 310
                Info.uDimensionType(ii).uHeight(jj).iLength(16) = 330
                Info.uDimensionType(ii).uHeight(jj).iLength(17) = 350
                Info.uDimensionType(ii).uHeight(jj).iLength(18) = 370
                Info.uDimensionType(ii).uHeight(jj).iLength(19) = 390
                Info.uDimensionType(ii).uHeight(jj).iLength(20) = 410
                Info.uDimensionType(ii).uHeight(jj).iLength(21) = 430
                Info.uDimensionType(ii).uHeight(jj).iLength(22) = 450
                Info.uDimensionType(ii).uHeight(jj).iLength(23) = 470
                Info.uDimensionType(ii).uHeight(jj).iLength(24) = 490
            Next
        Next

        Info.uDimensionType(1).sType = "18"
        ' Type "18" has only two heights, 9 and 11, so its uHeight array holds two entries and its
        ' inner loop stops at 1.
        For ii = 1 To 1
            ReDim Info.uDimensionType(ii).uHeight(1)

            Info.uDimensionType(ii).uHeight(0).iHeight = 9
            Info.uDimensionType(ii).uHeight(1).iHeight = 11

            Dim jj As Integer
            For jj = 0 To 1
                'Обычная длина
                ReDim Info.uDimensionType(ii).uHeight(jj).iLength(24)
                Info.uDimensionType(ii).uHeight(jj).iLength(0) = 70
                Info.uDimensionType(ii).uHeight(jj).iLength(1) = 80
                Info.uDimensionType(ii).uHeight(jj).iLength(2) = 90
                Info.uDimensionType(ii).uHeight(jj).iLength(3) = 100
                Info.uDimensionType(ii).uHeight(jj).iLength(4) = 110
                Info.uDimensionType(ii).uHeight(jj).iLength(5) = 120
                Info.uDimensionType(ii).uHeight(jj).iLength(6) = 130
                Info.uDimensionType(ii).uHeight(jj).iLength(7) = 150
                Info.uDimensionType(ii).uHeight(jj).iLength(8) = 170
                Info.uDimensionType(ii).uHeight(jj).iLength(9) = 190
                Info.uDimensionType(ii).uHeight(jj).iLength(10) = 210
                Info.uDimensionType(ii).uHeight(jj).iLength(11) = 230
                Info.uDimensionType(ii).uHeight(jj).iLength(12) = 250
                Info.uDimensionType(ii).uHeight(jj).iLength(13) = 270
                Info.uDimensionType(ii).uHeight(jj).iLength(14) = 290
                Info.uDimensionType(ii).uHeight(jj).iLength(15) = 310
                Info.uDimensionType(ii).uHeight(jj).iLength(16) = 330
                Info.uDimensionType(ii).uHeight(jj).iLength(17) = 350
                Info.uDimensionType(ii).uHeight(jj).iLength(18) = 370
                Info.uDimensionType(ii).uHeight(jj).iLength(19) = 390
                Info.uDimensionType(ii).uHeight(jj).iLength(20) = 410
                Info.uDimensionType(ii).uHeight(jj).iLength(21) = 430
                Info.uDimensionType(ii).uHeight(jj).iLength(22) = 450
                Info.uDimensionType(ii).uHeight(jj).iLength(23) = 470
                Info.uDimensionType(ii).uHeight(jj).iLength(24) = 490
            Next
        Next

        Info.uDimensionType(2).sType = "26"
        Info.uDimensionType(3).sType = "34"
        Info.uDimensionType(4).sType = "42"
        ' Types "26", "34" and "42" add a fourth height, 19, to 9, 11 and 14, so their inner loop
        ' runs to 3.
        For ii = 2 To 4
            ReDim Info.uDimensionType(ii).uHeight(3)

            Info.uDimensionType(ii).uHeight(0).iHeight = 9
            Info.uDimensionType(ii).uHeight(1).iHeight = 11
            Info.uDimensionType(ii).uHeight(2).iHeight = 14
            Info.uDimensionType(ii).uHeight(3).iHeight = 19

            Dim jj As Integer
            For jj = 0 To 3
                'Обычная длина
                ReDim Info.uDimensionType(ii).uHeight(jj).iLength(24)
                Info.uDimensionType(ii).uHeight(jj).iLength(0) = 70
                Info.uDimensionType(ii).uHeight(jj).iLength(1) = 80
                Info.uDimensionType(ii).uHeight(jj).iLength(2) = 90
                Info.uDimensionType(ii).uHeight(jj).iLength(3) = 100
                Info.uDimensionType(ii).uHeight(jj).iLength(4) = 110
                Info.uDimensionType(ii).uHeight(jj).iLength(5) = 120
                Info.uDimensionType(ii).uHeight(jj).iLength(6) = 130
                Info.uDimensionType(ii).uHeight(jj).iLength(7) = 150
                Info.uDimensionType(ii).uHeight(jj).iLength(8) = 170
                Info.uDimensionType(ii).uHeight(jj).iLength(9) = 190
                Info.uDimensionType(ii).uHeight(jj).iLength(10) = 210
                Info.uDimensionType(ii).uHeight(jj).iLength(11) = 230
                Info.uDimensionType(ii).uHeight(jj).iLength(12) = 250
                Info.uDimensionType(ii).uHeight(jj).iLength(13) = 270
                Info.uDimensionType(ii).uHeight(jj).iLength(14) = 290
                Info.uDimensionType(ii).uHeight(jj).iLength(15) = 310
                Info.uDimensionType(ii).uHeight(jj).iLength(16) = 330
                Info.uDimensionType(ii).uHeight(jj).iLength(17) = 350
                Info.uDimensionType(ii).uHeight(jj).iLength(18) = 370
                Info.uDimensionType(ii).uHeight(jj).iLength(19) = 390
                Info.uDimensionType(ii).uHeight(jj).iLength(20) = 410
                Info.uDimensionType(ii).uHeight(jj).iLength(21) = 430
                Info.uDimensionType(ii).uHeight(jj).iLength(22) = 450
                Info.uDimensionType(ii).uHeight(jj).iLength(23) = 470
                Info.uDimensionType(ii).uHeight(jj).iLength(24) = 490
            Next
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Concatenates the prefix, then height and length each formatted with RENDARIO_000, then the
    ''' full type string. Calculate_All calls it once for the description before any substitution
    ''' and again for sCode after restoring the requested length.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
    End Function

    ''' <summary>
    ''' Same layout as Make_Code. Calculate_All calls it while uIn.iLength holds the substituted
    ''' length, which is the only difference between sBaseCode and sCode.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType
    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sDesc = "Исходные данные..." & vbNewLine
        ' The code shown in the description carries the requested length, since no substitution
        ' has happened yet.
        uOut.sDesc = uOut.sDesc & "Код: " & Make_Code(uIn) & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbNewLine

        ' Is_Length_Standart is given only the height and length, not the type.
        Dim bLength As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)

        Dim iOldLength As Integer = uIn.iLength
        If Not bLength Then
            ' A non-standard length from 70 to 490 is priced at the length Find_Max_Closer_Length
            ' returns for this height. For example, 140 is non-standard but in range, while 500 or
            ' 60 returns False before any database lookup.
            If iOldLength >= 70 AndAlso _
               iOldLength <= 490 Then

                Dim iMaxCloserLength As Integer = Find_Max_Closer_Length(uIn.iHeight, iOldLength)

                uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbNewLine
                uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений: " & iMaxCloserLength & vbNewLine

                uIn.iLength = iMaxCloserLength
            Else
                Return False
            End If
        Else
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", стандартная" & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        ' Order matters here. The key must be built while the substituted length is in place, and
        ' the length must be restored before Make_Code so that sCode shows what was requested.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uIn.iLength = iOldLength
        uOut.sCode = Make_Code(uIn)

        Dim uBase As DBFields
        uBase = FindAccessDBCode(uOut.sBaseCode)
        ' A key missing from the database returns False with only the codes and the description
        ' filled in uOut.
        If uBase.sName = vbNullString Then Return False

        uOut.sBaseName = uBase.sName
        uOut.dBasePrice = uBase.dPrice
        uOut.dPrice = uBase.dFullPrice
        uOut.dBasePower = uBase.dPower
        uOut.dNValue = uBase.dNValue
        uOut.dWeight = uBase.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uBase.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        'Доплата за нестандартную длину
        Dim iCount As Integer
        iCount = 2

        ' For a non-standard length the fixed row 76960.003 is looked up and its base and full
        ' prices are added to the running totals. If that row is absent, the whole calculation
        ' returns False.
        If Not bLength Then
            uBase = FindAccessDBCode("76960.003")
            If uBase.sName = vbNullString Then Return False

            uOut.dBasePrice = uOut.dBasePrice + uBase.dPrice
            uOut.dPrice = uOut.dPrice + uBase.dFullPrice

            uOut.sDesc = uOut.sDesc & iCount.ToString & ") Доплата за нестандартную длину прибора (код 76960.003): " & Format$(uBase.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
            ' This increment numbers rounding as step 3 after a surcharge and leaves it as step 2
            ' otherwise.
            iCount += 1
        End If

        ' Rounding applies to the total including any surcharge, to one decimal with midpoints
        ' away from zero: 12.25 becomes 12.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Only a non-standard length adds the suffix to the product name; the type and height are
        ' not part of it.
        If bLength Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
End Class
