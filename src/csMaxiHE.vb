''' <summary>
''' Prices a heat exchanger for Maxi radiators by a direct database lookup. Initialize fills Info
''' with six type codes, three heights and eight standard lengths per height. Calculate_All builds
''' the code, writes a short description, fetches the row through FindAccessDBCode and rounds its
''' full price to one decimal. Make_Code and Make_Search_Code build the same string from the same
''' input, so sCode and sBaseCode are always equal, and there is no length substitution or surcharge
''' step.
''' </summary>
Public Class csMaxiHE
    Inherits csRendario


    Public Overrides Sub Initialize()
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Maxi Heat Exchanger"
        Info.sFullName = "Теплообменник для Rendario Maxi"
        ' The prefix already ends with a dot, so codes read prefix, height, length and type with
        ' no further separator.
        Info.sPrefix = "HMAW0."

        ' Six separate type entries, each given the same height and length tables below.
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"

        Dim ii As Integer
        For ii = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(ii).uHeight(2)
            Info.uDimensionType(ii).uHeight(0).iHeight = 44
            Info.uDimensionType(ii).uHeight(1).iHeight = 59
            Info.uDimensionType(ii).uHeight(2).iHeight = 74

            Dim jj As Integer
            For jj = 0 To 2
                'Обычная длина
                ReDim Info.uDimensionType(ii).uHeight(jj).iLength(7)
                Info.uDimensionType(ii).uHeight(jj).iLength(0) = 63
                Info.uDimensionType(ii).uHeight(jj).iLength(1) = 83
                Info.uDimensionType(ii).uHeight(jj).iLength(2) = 103
                Info.uDimensionType(ii).uHeight(jj).iLength(3) = 123
                Info.uDimensionType(ii).uHeight(jj).iLength(4) = 143
                Info.uDimensionType(ii).uHeight(jj).iLength(5) = 163
                Info.uDimensionType(ii).uHeight(jj).iLength(6) = 183
                Info.uDimensionType(ii).uHeight(jj).iLength(7) = 203
            Next
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' The type string is appended whole, not cut to two characters as in the casing codes. Any
    ''' height and length are encoded as given, even ones absent from the tables.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix
        Make_Code = Make_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Search_Code = Info.sPrefix
        Make_Search_Code = Make_Search_Code & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType
    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine

        ' bNS changes only the description text; it enters neither the code nor the price.
        If Not uIn.bNS Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbNewLine
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & "Высота: " & CStr(uIn.iHeight) & vbNewLine
        uOut.sDesc = uOut.sDesc & "Длина: " & CStr(uIn.iLength) & vbNewLine
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        Dim uBase As DBFields
        uBase = FindAccessDBCode(uOut.sBaseCode)
        ' The length is never checked or replaced, so a combination with no database row returns
        ' False here.
        If uBase.sName = vbNullString Then Return False

        uOut.sBaseName = uBase.sName
        uOut.dBasePrice = uBase.dPrice
        uOut.dPrice = uBase.dFullPrice
        uOut.dBasePower = uBase.dPower
        uOut.dNValue = uBase.dNValue
        uOut.dWeight = uBase.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uBase.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        Dim iCount As Integer
        ' Rounding is always numbered step 2 here, since no surcharge step comes between it and
        ' the source price.
        iCount = 2

        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        uOut.sName = Info.sFullName

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function

End Class
