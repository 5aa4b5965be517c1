''' <summary>
''' Prices a Linea Plus wall heat exchanger, builds its order and lookup codes and writes a numbered
''' calculation text in Russian. Initialize fills Info with six types, their heights and allowed
''' lengths, and LotusInfo with its labels. It must run before Make_Code, Make_Search_Code or
''' Calculate_All read Info. Calculate_All writes the input summary and fetches the base row by the
''' search code. It then lets the inherited Calculate_NS adjust the result, rounds to tenths and
''' sets the name, group and discount. It returns False when the lookup finds nothing or
''' Calculate_NS fails.
''' </summary>
Public Class csLineaPlusHE
    Inherits csRendario

    Sub New()
        MyBase.New()
    End Sub

    Overrides Sub Initialize()
        'Seetings
        Info = New PRODUCT_DESC

        LotusInfo = New LOTUS_DESC


        Info.sName = "Linea Plus Wall Heat Exchanger"
        Info.sFullName = " для Rendario Linea Plus Wall"
        ' The prefix already ends with a dot, so both code builders append the height right after
        ' it.
        Info.sPrefix = "HLIW0."
        Info.bPossibleNS = True

        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"

        Dim tInt As Integer
        Dim tInt2 As Integer
        ' Types 10, 15 and 20 have five heights. The first four (20, 35, 50, 65) get 16 lengths
        ' from 50 to 280, stepping by 10 up to 120 and by 20 after that.
        For tInt = 0 To 2
            ReDim Info.uDimensionType(tInt).uHeight(4)
            Info.uDimensionType(tInt).uHeight(0).iHeight = 20
            Info.uDimensionType(tInt).uHeight(1).iHeight = 35
            Info.uDimensionType(tInt).uHeight(2).iHeight = 50
            Info.uDimensionType(tInt).uHeight(3).iHeight = 65
            Info.uDimensionType(tInt).uHeight(4).iHeight = 95

            For tInt2 = 0 To 3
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

            ' The tallest height, 95, sits outside the inner loop with a shorter list of 8 lengths
            ' from 60 to 140. A change to the height list has to keep this index in step.
            ReDim Info.uDimensionType(tInt).uHeight(4).iLength(7)
            Info.uDimensionType(tInt).uHeight(4).iLength(0) = 60
            Info.uDimensionType(tInt).uHeight(4).iLength(1) = 70
            Info.uDimensionType(tInt).uHeight(4).iLength(2) = 80
            Info.uDimensionType(tInt).uHeight(4).iLength(3) = 90
            Info.uDimensionType(tInt).uHeight(4).iLength(4) = 100
            Info.uDimensionType(tInt).uHeight(4).iLength(5) = 110
            Info.uDimensionType(tInt).uHeight(4).iLength(6) = 120
            Info.uDimensionType(tInt).uHeight(4).iLength(7) = 140
        Next tInt

        ' Types 11, 16 and 21 start at 35 instead of 20, so height 95 sits at index 3, not 4. The
        ' inner loop stops at 2 and leaves that slot for the shorter list.
        For tInt = 3 To 5
            ReDim Info.uDimensionType(tInt).uHeight(3)
            Info.uDimensionType(tInt).uHeight(0).iHeight = 35
            Info.uDimensionType(tInt).uHeight(1).iHeight = 50
            Info.uDimensionType(tInt).uHeight(2).iHeight = 65
            Info.uDimensionType(tInt).uHeight(3).iHeight = 95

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

            ReDim Info.uDimensionType(tInt).uHeight(3).iLength(7)
            Info.uDimensionType(tInt).uHeight(3).iLength(0) = 60
            Info.uDimensionType(tInt).uHeight(3).iLength(1) = 70
            Info.uDimensionType(tInt).uHeight(3).iLength(2) = 80
            Info.uDimensionType(tInt).uHeight(3).iLength(3) = 90
            Info.uDimensionType(tInt).uHeight(3).iLength(4) = 100
            Info.uDimensionType(tInt).uHeight(3).iLength(5) = 110
            Info.uDimensionType(tInt).uHeight(3).iLength(6) = 120
            Info.uDimensionType(tInt).uHeight(3).iLength(7) = 140
        Next tInt


        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"


    End Sub

    ''' <summary>
    ''' The code is the prefix, formatted height, formatted length, type, and "/NS" for the
    ''' pass-through variant. For example, type "21" with bNS set ends in "21/NS".
    ''' </summary>
    Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
        If uIn.bNS = True Then
            Make_Code = Make_Code & "/NS"
        End If
    End Function

    ''' <summary>
    ''' Matches Make_Code without "/NS", so the plain and NS variants look up the same row. Any NS
    ''' difference is left to Calculate_NS.
    ''' </summary>
    Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType

    End Function

    Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        Dim iLine As Integer

        ' sCode is set before the lookup, so it is filled even when the method returns False.
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & Chr(13) & Chr(10)
        ' Only the description differs between the branches. Both feed the same search code below.
        If Not uIn.bNS Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & Chr(13) & Chr(10)
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & Chr(13) & Chr(10)
        End If
        uOut.sDesc = uOut.sDesc & "Высота: " & CStr(uIn.iHeight) & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Длина: " & CStr(uIn.iLength) & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)
        Dim tDB As DBFields = FindAccessDBCode(uOut.sBaseCode)

        ' An empty name means no row matched. The method stops with False, and sDesc is only
        ' partly built.
        If tDB.sName = vbNullString Then
            Return False
        Else
            uOut.sBaseName = tDB.sName
            uOut.dBasePrice = tDB.dPrice
            ' dPrice starts from the full price of the row, and Calculate_NS may change it before
            ' rounding.
            uOut.dPrice = tDB.dFullPrice
            uOut.dBasePower = tDB.dPower
            uOut.dNValue = tDB.dNValue
            uOut.dWeight = tDB.dWeight
        End If
        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(tDB.dFullPrice, RENDARIO_ROUND) & " €." & Chr(13) & Chr(10)

        ' Step numbering resumes at 2, after the source price line. Calculate_NS receives iLine,
        ' and the rounding line prints its value afterwards.
        iLine = 2

        If Not Calculate_NS(uIn, uOut, iLine) Then
            Return False
        End If

        ' Rounds to one decimal, with halves going away from zero: 215.37 becomes 215.4 and 215.33
        ' becomes 215.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLine.ToString() & ") Округление до десятых." & Chr(13) & Chr(10)

        uOut.sDesc = uOut.sDesc & CALC_LINE

        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The name joins a Russian noun, plain or pass-through depending on bNS, to sFullName,
        ' which begins with a space.
        If Not uIn.bNS Then
            uOut.sName = "Теплообменник" & Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" & Info.sFullName
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function


End Class
