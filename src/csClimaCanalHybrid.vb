''' <summary>
''' Prices the Clima Canal Hybrid from one record per code; the grille is part of that code and has
''' no separate price step.
''' </summary>
Public Class csClimaCanalHybrid
    Inherits csRendario

    Public Overrides Sub Initialize()

        'Initialize Product information

        'Clear old information
        Info = Nothing
        ' Setting Info and LotusInfo to Nothing resets every field, so nothing from an earlier
        ' Initialize is left behind.
        LotusInfo = Nothing

        'Product readable Name
        Info.sName = "Clima Canal Hybrid"
        'Product full name (used in Lotus products list)
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Prefix used in Rendario Product codes
        Info.sPrefix = "CLCM0."

        'Is product have some versions?
        Info.bVersion = False

        'Grilles types and colors for this product
        ReDim Info.sGrille(6)
        '==1== BNA ==
        Info.sGrille(0).sGrille = "BNA"
        '==2== BON ==
        Info.sGrille(1).sGrille = "BON"
        '==3== BOV ==
        Info.sGrille(2).sGrille = "BOV"
        '==4== BBN ==
        Info.sGrille(3).sGrille = "BBN"
        '==5== BBV ==
        Info.sGrille(4).sGrille = "BBV"
        '==6== BNC ==
        Info.sGrille(5).sGrille = "BNC"
        '==7== Нет ==
        Info.sGrille(6).sGrille = "Нет"

        'Grilles colors
        Info.sGrille(5).sColors = RENDARIO_ALL_GRILLES_COLORS

        'Information about dimensions of this product
        'Dimension type count
        ReDim Info.uDimensionType(0)
        '0
        Info.uDimensionType(0).sType = "18"
        'Dimension type height count
        ReDim Info.uDimensionType(0).uHeight(0)
        '1
        Info.uDimensionType(0).uHeight(0).iHeight = 10
        'Dimension type, height lenght count
        ReDim Info.uDimensionType(0).uHeight(0).iLength(3)
        ' One type and one height with four lengths; only BNC among the grilles carries colours.
        Info.uDimensionType(0).uHeight(0).iLength(0) = 72
        Info.uDimensionType(0).uHeight(0).iLength(1) = 108
        Info.uDimensionType(0).uHeight(0).iLength(2) = 144
        Info.uDimensionType(0).uHeight(0).iLength(3) = 180

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' The prefix already ends with a dot, so the height follows it directly.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        'Make code for this product

        'Add  prefix
        sCode = Info.sPrefix
        '...add height
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)
        '...add lenght
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        '...add type
        sCode = sCode & uIn.sType

        'Add grille
        If uIn.sGrille = "Нет" Then
            ' Without a grille the code ends in "/000", and a colour set anyway is not written.
            Return sCode & "/000"
        End If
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


        'Add  prefix
        sCode = Info.sPrefix
        '...add height
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)
        '...add lenght
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        '...add type
        sCode = sCode & uIn.sType

        'Add  grille
        If uIn.sGrille = "Нет" Then
            Return sCode & "/000"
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

        [iN] = 2

        'Round to significant digit
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding above affects dPrice only; dBasePrice keeps full precision.
        uOut.sDesc = uOut.sDesc & [iN].ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' sVersion is written into the name as given, though Initialize marks this product as
        ' having no versions.
        uOut.sName = Info.sFullName & " " & uIn.sVersion
        If uIn.sGrille = "Нет" Then
            uOut.sName = uOut.sName & " (без решетки)"
        End If

        uOut.sGroup = LotusInfo.sGroup 'Case Sensitive
        uOut.sDiscount = LotusInfo.sDiscount 'Must be with strong equality with data in Lotus

        Return True

    End Function

End Class
