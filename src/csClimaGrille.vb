''' <summary>
''' Builds catalogue codes, a text description and a price for two families of Clima Canal grilles,
''' one class per family, both inheriting from csRendario. Initialize fills Info with the allowed
''' grille types, colours and lengths, and fills LotusInfo with a group and discount name.
''' Calculate_All uses that state: it calls Make_Code for the full code, then Make_Search_Code for
''' the code used in the database lookup. The price comes from FindAccessDBCode, is rounded to
''' tenths, and is written step by step into uOut.sDesc, so Initialize has to run before any code is
''' built.
''' </summary>
Public Class csClimaGrille
    Inherits csRendario

    Public Overrides Sub Initialize()
        '-=стандартные строки=--------------------------------------------------------------------------------
        Info = Nothing : LotusInfo = Nothing
        '----------------------------------------------------------------------------------------------------
        Info.sName = "Clima Canal Grille" : Info.sFullName = "Решетка Rendario Clima Canal"
        Info.sPrefix = "709" : Info.bVersion = True
        ' ReDim with upper bound 8 gives nine grille entries, indices 0 through 8, one for each
        ' assignment below.
        ReDim Info.sGrille(8)
        Info.sGrille(0).sGrille = "SNA"
        Info.sGrille(1).sGrille = "SNC"
        Info.sGrille(2).sGrille = "SON"
        Info.sGrille(3).sGrille = "SBN"
        Info.sGrille(4).sGrille = "SMN"
        Info.sGrille(5).sGrille = "SOV"
        Info.sGrille(6).sGrille = "SBV"
        Info.sGrille(7).sGrille = "SMV"
        Info.sGrille(8).sGrille = "SSS"
        '-=Цвет решетки=--------------------------------------------------------------------------------------
        ReDim Info.sGrille(1).sColors(0 To 33)
        Dim i As Integer
        ' Only the SNC entry, index 1, gets colours. The loop writes 401 to 433 into indices 0 to
        ' 32, so i ends at 33 and "006" takes the last slot the ReDim made.
        For iColor As Integer = 401 To 433
            Info.sGrille(1).sColors(i) = iColor
            i += 1
        Next
        Info.sGrille(1).sColors(i) = "006"
        '----------------------------------------------------------------------------------------------------
        ReDim Info.uDimensionType(0) : ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 0
        ' Accepted lengths. Make_Code and Make_Search_Code turn them into the digits 1 to 4 in
        ' this same order.
        Info.uDimensionType(0).uHeight(0).iLength = {57, 97, 137, 177}
        Info.uDimensionType(0).uHeight(0).sVersion = {"Floor", "Wall"}
        LotusInfo.sGroup = "Радиаторы RENDARIO" : LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String
        sResult = Info.sPrefix
        ' Any version other than "Floor", including "Wall", gets the "10." segment.
        If uIn.sVersion = "Floor" Then
            sResult &= "00."
        Else
            sResult &= "10."
        End If
        sResult &= uIn.sGrille
        ' A length outside 57, 97, 137 and 177 adds no digit, so the code ends right after the
        ' grille type.
        Select Case uIn.iLength
            Case 57 : sResult &= "1"
            Case 97 : sResult &= "2"
            Case 137 : sResult &= "3"
            Case 177 : sResult &= "4"
        End Select
        ' Only SNC codes carry a colour. For example, Wall, SNC, length 97 and colour 415 give
        ' "70910.SNC2/415".
        If uIn.sGrille = "SNC" Then sResult &= "/" & uIn.sGrilleColor
        Return sResult
    End Function
    ''' <summary>
    ''' Same as Make_Code but with no colour suffix, so every colour of one grille maps to the same
    ''' database record.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String
        sResult = Info.sPrefix
        If uIn.sVersion = "Floor" Then
            sResult &= "00."
        Else
            sResult &= "10."
        End If
        sResult &= uIn.sGrille
        Select Case uIn.iLength
            Case 57 : sResult &= "1"
            Case 97 : sResult &= "2"
            Case 137 : sResult &= "3"
            Case 177 : sResult &= "4"
        End Select
        Return sResult
    End Function
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, _
                                            ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim uDefault As DBFields
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc &= "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc &= "Наименование: " & Info.sName & vbNewLine
        ' The stored length gets ".8" added to its text, so 97 is shown as "97.8".
        uOut.sDesc &= "Длина решетки: " & uIn.iLength & ".8" & vbNewLine
        uOut.sDesc &= "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then _
            uOut.sDesc &= "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        uOut.sDesc &= CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)
        uDefault = FindAccessDBCode(uOut.sBaseCode)
        ' When the lookup finds no name, the method returns False. uOut then holds only sCode,
        ' sBaseCode and the description so far.
        If uDefault.sName = Nothing Then Return False
        uOut.sBaseName = uDefault.sName
        uOut.dBasePrice = uDefault.dPrice
        ' The working price starts from the database full price; dBasePrice keeps the plain price.
        uOut.dPrice = uDefault.dFullPrice
        uOut.dBasePower = uDefault.dPower
        uOut.dNValue = uDefault.dNValue
        uOut.dWeight = uDefault.dWeight
        '=====
        Dim iCount As Integer = 1
        uOut.sDesc &= iCount.ToString & ") Исходная цена: "
        uOut.sDesc &= Format(uOut.dPrice, RENDARIO_ROUND) & " €." & vbNewLine : iCount += 1
        '=====
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= iCount.ToString & ") Округление до десятых." & vbNewLine
        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        '---=
        uOut.sBaseName = uOut.sBaseCode
        uOut.sName = Info.sFullName
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        '---=
        Return True
    End Function
End Class

''' <summary>
''' Metal/Hybrid variant. Its codes are built from a text prefix, a formatted length, the dimension
''' type and the grille type, with no floor or wall segment.
''' </summary>
Public Class csClimaMetalGrille
    Inherits csRendario
    Public Overrides Sub Initialize()
        '-=стандартные строки=--------------------------------------------------------------------------------
        Info = Nothing : LotusInfo = Nothing
        '----------------------------------------------------------------------------------------------------
        Info.sName = "Clima Canal Metal/Hybrid Grille" : Info.sFullName = "Решётка Rendario Clima Canal Metal/Hybrid"
        Info.sPrefix = "RCL0.0"
        ReDim Info.sGrille(5)
        Info.sGrille(0).sGrille = "BNA" : Info.sGrille(1).sGrille = "BON" : Info.sGrille(2).sGrille = "BOV"
        Info.sGrille(3).sGrille = "BBN" : Info.sGrille(4).sGrille = "BBV"
        ' Only BNC, index 5, gets a colour list, the shared RENDARIO_ALL_GRILLES_COLORS. The other
        ' five types have none.
        Info.sGrille(5).sGrille = "BNC" : Info.sGrille(5).sColors = RENDARIO_ALL_GRILLES_COLORS
        '----------------------------------------------------------------------------------------------------
        ReDim Info.uDimensionType(0) : ReDim Info.uDimensionType(0).uHeight(0) : Info.uDimensionType(0).sType = "18"
        ' These lengths go into the code as numbers through RENDARIO_000, not as the 1-to-4 digits
        ' the other class uses.
        Info.uDimensionType(0).uHeight(0).iHeight = 0 : Info.uDimensionType(0).uHeight(0).iLength = {72, 108, 144, 180}
        LotusInfo.sGroup = "Радиаторы RENDARIO" : LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String
        sResult = Info.sPrefix
        sResult &= Format(uIn.iLength, RENDARIO_000)
        ' uIn.sType is expected to carry the dimension type, such as "18" above, and it comes
        ' before the slash and the grille type.
        sResult &= uIn.sType & "/" & uIn.sGrille
        ' The colour suffix is added only for BNC, the single type given colours in Initialize.
        If uIn.sGrille = "BNC" Then sResult &= "/" & uIn.sGrilleColor
        Return sResult
    End Function
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sResult As String
        sResult = Info.sPrefix
        sResult &= Format(uIn.iLength, RENDARIO_000)
        sResult &= uIn.sType & "/" & uIn.sGrille
        Return sResult
    End Function
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, _
                                            ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim uDefault As DBFields
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc &= "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc &= "Наименование: " & Info.sName & vbNewLine
        ' Unlike the other class, the length is shown exactly as stored.
        uOut.sDesc &= "Длина решетки: " & uIn.iLength & vbNewLine
        uOut.sDesc &= "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then _
            uOut.sDesc &= "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        uOut.sDesc &= CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)
        uDefault = FindAccessDBCode(uOut.sBaseCode)
        ' A missing database record makes the calculation fail, with the code and description
        ' already filled in.
        If uDefault.sName = Nothing Then Return False
        uOut.sBaseName = uDefault.sName
        uOut.dBasePrice = uDefault.dPrice
        uOut.dPrice = uDefault.dFullPrice
        uOut.dBasePower = uDefault.dPower
        uOut.dNValue = uDefault.dNValue
        uOut.dWeight = uDefault.dWeight
        '=====
        Dim iCount As Integer = 1
        uOut.sDesc &= iCount.ToString & ") Исходная цена: "
        uOut.sDesc &= Format(uOut.dPrice, RENDARIO_ROUND) & " €." & vbNewLine : iCount += 1
        '=====
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= iCount.ToString & ") Округление до десятых." & vbNewLine
        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        '---=
        uOut.sBaseName = uOut.sBaseCode
        uOut.sName = Info.sFullName
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        '---=
        Return True
    End Function
End Class
