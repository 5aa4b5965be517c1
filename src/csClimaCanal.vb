''' <summary>
''' Prices the Clima Canal. The grille is part of the looked-up code, so the price comes from one
''' record with no separate grille step.
''' </summary>
Public Class csClimaCanal
    Inherits csRendario

    Public Overrides Sub Initialize()

        'Initialize Product information

        'Clear old information
        Info = Nothing
        ' Setting Info and LotusInfo to Nothing resets every field, so nothing from an earlier
        ' Initialize is left behind.
        LotusInfo = Nothing

        'Product readable Name
        Info.sName = "Clima Canal"
        'Product full name (used in Lotus products list)
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Prefix used in Rendario Product codes
        Info.sPrefix = "CLC"

        'Is product have some versions?
        Info.bVersion = True

        'Grilles types and colors for this product
        ReDim Info.sGrille(9)
        '==1== SNA ==
        Info.sGrille(0).sGrille = "SNA"
        '==2== SNC ==
        Info.sGrille(1).sGrille = "SNC"
        '==3== SSS ==
        Info.sGrille(2).sGrille = "SSS"
        '==4== SON ==
        Info.sGrille(3).sGrille = "SON"
        '==5== SBN ==
        Info.sGrille(4).sGrille = "SBN"
        '==6== SMN ==
        Info.sGrille(5).sGrille = "SMN"
        '==7== SOV ==
        Info.sGrille(6).sGrille = "SOV"
        '==8== SBV ==
        Info.sGrille(7).sGrille = "SBV"
        '==9== SMV ==
        Info.sGrille(8).sGrille = "SMV"

        '==10== Нет ==
        Info.sGrille(9).sGrille = "Нет"

        'Grilles colors
        Info.sGrille(1).sColors = RENDARIO_ALL_GRILLES_COLORS

        'Information about dimensions of this product
        'Dimension type count
        ReDim Info.uDimensionType(0)
        '0
        Info.uDimensionType(0).sType = "17"
        'Dimension type height count
        ReDim Info.uDimensionType(0).uHeight(0)
        '1
        Info.uDimensionType(0).uHeight(0).iHeight = 8
        'Dimension type, height lenght count
        ReDim Info.uDimensionType(0).uHeight(0).iLength(3)
        ' Each length is offered in both the Floor and Wall version; only SNC among the grilles
        ' carries colours.
        Info.uDimensionType(0).uHeight(0).iLength(0) = 57
        Info.uDimensionType(0).uHeight(0).iLength(1) = 97
        Info.uDimensionType(0).uHeight(0).iLength(2) = 137
        Info.uDimensionType(0).uHeight(0).iLength(3) = 177
        'Floor, Wall
        Info.uDimensionType(0).uHeight(0).sVersion = {"Floor", "Wall"}

        ' Must match the Lotus group and discount names exactly.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        'Make code for this product

        'Add  prefix
        sCode = Info.sPrefix
        '..add version code
        If uIn.sVersion = "Floor" Then
            ' "Нет" must match the grille text set in Initialize. Without a grille the prefix is
            ' dropped and the code starts with "75300." instead.
            If uIn.sGrille <> "Нет" Then
                sCode = sCode & "F0."
            Else
                sCode = "75300."
            End If
        Else
            ' Any version other than "Floor", an empty one included, is built as Wall; without a
            ' grille it starts with "75350.".
            If uIn.sGrille <> "Нет" Then
                sCode = sCode & "W0."
            Else
                sCode = "75350."
            End If
        End If
        '...add height
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)
        '...add lenght
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        '...add type
        sCode = sCode & uIn.sType

        'Add grille
        If uIn.sGrille = "Нет" Then
            ' Without a grille the code ends at the type, and a colour set anyway is not written.
            Return sCode
        End If
        ' Comparing with Nothing also treats an empty colour as none.
        If uIn.sGrilleColor <> Nothing Then
            sCode = sCode & "." & uIn.sGrilleColor & "/" & uIn.sGrille
        Else
            sCode = sCode & "/" & uIn.sGrille
        End If

        Return sCode

    End Function
    ''' <summary>
    ''' Same as Make_Code except the colour is never written, so all colours of one grille share a
    ''' price record.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        'Make code for this product for search purposes!


        'Add Tenth of Prefix
        sCode = Info.sPrefix
        '..add version code
        If uIn.sVersion = "Floor" Then
            If uIn.sGrille <> "Нет" Then
                sCode = sCode & "F0."
            Else
                sCode = "75300."
            End If
        Else
            If uIn.sGrille <> "Нет" Then
                sCode = sCode & "W0."
            Else
                sCode = "75350."
            End If
        End If

        'Add  height
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)

        'Add  lenght
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        'Add  radiator type code
        sCode = sCode & uIn.sType

        'Add  grille
        If uIn.sGrille = "Нет" Then
            Return sCode
        End If
        sCode = sCode & "/" & uIn.sGrille

        Return sCode

    End Function
    ''' <summary>
    ''' Returns False when the record is not found; sCode and sDesc are already filled by then.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim uData As DBFields
        Dim [iN] As Integer

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Исполнение прибора: " & uIn.sVersion & vbNewLine
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        uData = FindAccessDBCode(uOut.sBaseCode)
        If uData.sName = Nothing Then
            Return False
        End If

        uOut.sBaseName = uData.sName
        uOut.dBasePrice = uData.dPrice
        uOut.dPrice = uData.dFullPrice
        uOut.dBasePower = uData.dPower
        uOut.dNValue = uData.dNValue
        uOut.dWeight = uData.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uData.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        ' Step 1 is the source price, so rounding is step 2.
        [iN] = 2

        'Round to significant digit
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding above affects dPrice only; dBasePrice keeps full precision.
        uOut.sDesc = uOut.sDesc & [iN].ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        uOut.sName = Info.sFullName & " " & uIn.sVersion
        If uIn.sGrille = "Нет" Then
            uOut.sName = uOut.sName & " (без решетки)"
        End If

        uOut.sGroup = LotusInfo.sGroup 'Case Sensitive
        uOut.sDiscount = LotusInfo.sDiscount 'Must be with strong equality with data in Lotus

        Return True

    End Function

End Class
