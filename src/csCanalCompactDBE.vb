''' <summary>
''' Describes one radiator product for a pricing tool and turns a chosen configuration into product
''' codes, a price and a step-by-step Russian description. Initialize fills the inherited Info and
''' LotusInfo records with the grille list, colour lists, frame types, dimension types, heights and
''' lengths. Make_Code and Make_Search_Code read Info.sPrefix, so Initialize has to have run first.
''' Calculate_All builds both codes, prices the grille-less device from the database via the search
''' code, and adds a grille price scaled from the length. StandartFrameForGrille decides whether the
''' frame is shown in the full code and whether the description calls it standard.
''' </summary>
Public Class csCanalCompactDBE
    Inherits csRendario

    'SPECIAL CONSTANTs for this Radiator

    Private Const L_NO As String = "Нет"

    'SPECIAL CONSTANTs for this Radiator

    Public Overrides Sub Initialize()
        'Initialize Product information

        'Clear old information
        Info = Nothing
        ' Both records are cleared before being refilled, so no grille list, sizes or group text
        ' from an earlier Initialize call survive.
        LotusInfo = Nothing

        'Product readable Name
        Info.sName = "Canal Compact DBE"
        'Product full name (used in Lotus products list)
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Prefix used in Rendario Product codes
        Info.sPrefix = "CC"

        'Is product have some versions?
        Info.bVersion = True

        Info.bDBE = True

        'Grilles types and colors for this product
        ReDim Info.sGrille(29)
        '==1==  DBL  ==
        Info.sGrille(0).sGrille = "DBL"
        '==2==  DBN  ==
        Info.sGrille(1).sGrille = "DBN"
        '==3==  DBR  ==
        Info.sGrille(2).sGrille = "DBR"
        '==4==  DBV  ==
        Info.sGrille(3).sGrille = "DBV"
        '==5==  DDB  ==
        Info.sGrille(4).sGrille = "DDB"
        '==6==  DMN  ==
        Info.sGrille(5).sGrille = "DMN"
        '==7==  DMV  ==
        Info.sGrille(6).sGrille = "DMV"
        '==8==  DNA  ==
        Info.sGrille(7).sGrille = "DNA"
        '==9==  DNC  ==
        Info.sGrille(8).sGrille = "DNC"
        '==10== DON  ==
        Info.sGrille(9).sGrille = "DON"
        '==11== DOV  ==
        Info.sGrille(10).sGrille = "DOV"
        '==12== RBL  ==
        Info.sGrille(11).sGrille = "RBL"
        '==13== RBN  ==
        Info.sGrille(12).sGrille = "RBN"
        '==14== RBR  ==
        Info.sGrille(13).sGrille = "RBR"
        '==15== RBV  ==
        Info.sGrille(14).sGrille = "RBV"
        '==16== RDB  ==
        Info.sGrille(15).sGrille = "RDB"
        '==17== RMN  ==
        Info.sGrille(16).sGrille = "RMN"
        '==18== RMV  ==
        Info.sGrille(17).sGrille = "RMV"
        '==19== RNA  ==
        Info.sGrille(18).sGrille = "RNA"
        '==20== RON  ==
        Info.sGrille(19).sGrille = "RON"
        '==21== ROV  ==
        Info.sGrille(20).sGrille = "ROV"
        '==22== RSS  ==
        Info.sGrille(21).sGrille = "RSS"
        '==23== SBL  ==
        Info.sGrille(22).sGrille = "SBL"
        '==24== SBR  ==
        Info.sGrille(23).sGrille = "SBR"
        '==25== SDB  ==
        Info.sGrille(24).sGrille = "SDB"
        '==26== SNA  ==
        Info.sGrille(25).sGrille = "SNA"
        '==27== SNC  ==
        Info.sGrille(26).sGrille = "SNC"
        '==28== PNC  ==
        Info.sGrille(27).sGrille = "PNC"
        '==29== ANA  ==
        Info.sGrille(28).sGrille = "ANA"
        '==30== Нет  ==
        Info.sGrille(29).sGrille = L_NO

        'Grilles colors
        Info.sGrille(8).sColors = RENDARIO_ALL_GRILLES_COLORS
        ' Only DNC, SNC and PNC get colour lists; every other grille has none, so the user isn't
        ' offered a colour for it.
        Info.sGrille(26).sColors = RENDARIO_ALL_GRILLES_COLORS
        ' PNC is limited to these two colours instead of the full Rendario list.
        Info.sGrille(27).sColors = {"026", "028"}

        'Frame types for this product
        ReDim Info.sFrames(1)
        'Fixed without Grille
        Info.sFrames(0).sFrame = "FBL"
        'Removable with Grille
        Info.sFrames(1).sFrame = "FNA"

        'Information about dimensions of this product
        'Dimension type count
        ReDim Info.uDimensionType(1)
        '36
        Info.uDimensionType(0).sType = "36"
        'Dimension type height count
        ReDim Info.uDimensionType(0).uHeight(0)
        '36
        Info.uDimensionType(0).uHeight(0).iHeight = 36
        'R1.5
        Info.uDimensionType(0).uHeight(0).sVersion = {"R 1.5"}
        'Dimension type, height lenght count
        ReDim Info.uDimensionType(0).uHeight(0).iLength(4)
        ' Lengths rise in steps of 20. Each one needs a matching Case in Calculate_All, or the
        ' grille front dimension stays 0.
        Info.uDimensionType(0).uHeight(0).iLength(0) = 178
        Info.uDimensionType(0).uHeight(0).iLength(1) = 198
        Info.uDimensionType(0).uHeight(0).iLength(2) = 218
        Info.uDimensionType(0).uHeight(0).iLength(3) = 238
        Info.uDimensionType(0).uHeight(0).iLength(4) = 258
        '47
        Info.uDimensionType(1).sType = "47"
        'Dimension type height count
        ReDim Info.uDimensionType(1).uHeight(0)
        '52
        Info.uDimensionType(1).uHeight(0).iHeight = 52
        'R4.0
        Info.uDimensionType(1).uHeight(0).sVersion = {"R 4.0"}
        'Dimension type, height lenght count
        ReDim Info.uDimensionType(1).uHeight(0).iLength(7)
        ' These lengths end in 9 rather than 8, and Calculate_All maps them to the same front
        ' dimensions as the 36 type's lengths (189 and 178 both give 174.8).
        Info.uDimensionType(1).uHeight(0).iLength(0) = 189
        Info.uDimensionType(1).uHeight(0).iLength(1) = 209
        Info.uDimensionType(1).uHeight(0).iLength(2) = 229
        Info.uDimensionType(1).uHeight(0).iLength(3) = 249
        Info.uDimensionType(1).uHeight(0).iLength(4) = 269
        Info.uDimensionType(1).uHeight(0).iLength(5) = 289
        Info.uDimensionType(1).uHeight(0).iLength(6) = 309
        Info.uDimensionType(1).uHeight(0).iLength(7) = 329

        ' Calculate_All copies these two strings into its output unchanged.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Example: version "R 1.5", grille PNC, colour 026 and frame FNA give
    ''' CC150.&lt;height&gt;&lt;length&gt;&lt;type&gt;.026/PNC/DBE. FNA is PNC's standard frame, so
    ''' it is left out. With frame FBL the code becomes …026/FBL/PNC/DBE.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        'Make code for this product

        'Add prefix
        sCode = Info.sPrefix
        'Add dimension type description
        If uIn.sVersion = "R 1.5" Then
            ' Only the exact text "R 1.5" selects 150. Any other version, including an empty one,
            ' falls through to 400.
            sCode = sCode & "150."
        Else
            sCode = sCode & "400."
        End If

        'Add height code
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)
        'Add lenght code
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        'Add radiator type code
        sCode = sCode & uIn.sType
        'Add Grille information
        If uIn.sGrille = L_NO Then
            ' Without a grille, the colour is ignored and the frame is always written.
            sCode = sCode & "/" & uIn.sFrame
        Else
            ' In VB, an empty string compares equal to Nothing, so an empty colour is skipped as
            ' well.
            If uIn.sGrilleColor <> Nothing Then
                sCode = sCode & "." & uIn.sGrilleColor
            End If
            ' The frame appears in the code only when it differs from the grille's standard frame.
            If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then
                sCode = sCode & "/" & uIn.sFrame
            End If
            sCode = sCode & "/" & uIn.sGrille
        End If

        'Add control to the code
        sCode = sCode & "/DBE"

        Make_Code = sCode

    End Function
    ''' <summary>
    ''' Grille, colour and frame are ignored and /FNA is always used. All configurations with the
    ''' same version, height, length and type therefore look up one database record for the device
    ''' without a grille.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        'Make code for this product

        'Add prefix
        sCode = Info.sPrefix
        'Add dimension type description
        If uIn.sVersion = "R 1.5" Then
            sCode = sCode & "150."
        Else
            sCode = sCode & "400."
        End If

        'Add height code
        sCode = sCode & Format(uIn.iHeight, RENDARIO_000)
        'Add lenght code
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        'Add radiator type code
        sCode = sCode & uIn.sType & "/FNA"

        'Add control to the code
        sCode = sCode & "/DBE"

        Make_Search_Code = sCode

    End Function

    ''' <summary>
    ''' Returns False when either database lookup finds no record. In that case uOut already holds
    ''' the codes and part of the description. On success the price is the device price plus the
    ''' grille price, rounded to one decimal.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim dFrontDim As Double

        Dim uData As DBFields
        Dim sTempCode As String
        Dim [iN] As Integer
        Dim dMeterCount As Double

        ' The search code drives the lookups, while the full code only appears in the description.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbNewLine
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbNewLine
        ' With no grille, StandartFrameForGrille returns FBL, so an FBL frame is then reported as
        ' standard.
        If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
            uOut.sDesc = uOut.sDesc & "Рамка: " & uIn.sFrame & ", стандартная" & vbNewLine
        Else
            uOut.sDesc = uOut.sDesc & "Рамка: " & uIn.sFrame & ", нестандартная" & vbNewLine
        End If
        If uIn.sFrameColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет рамки: " & uIn.sFrameColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbNewLine
        If uIn.sGrilleColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbNewLine
        End If
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        'Find basecode and calculate it's price


        uData = FindAccessDBCode(uOut.sBaseCode)
        ' A failed lookup is recognised by an empty name.
        If uData.sName = Nothing Then
            Return False
        End If

        ' dBasePrice starts from the record's dPrice and dPrice from its dFullPrice. The grille
        ' later adds to each of them in parallel.
        uOut.sBaseName = uData.sName
        uOut.dBasePrice = uData.dPrice
        uOut.dPrice = uData.dFullPrice
        uOut.dBasePower = uData.dPower
        uOut.dNValue = uData.dNValue
        uOut.dWeight = uData.dWeight

        'Calculate price and power

        'P = P1 + P2
        'P1
        uOut.sDesc = uOut.sDesc & "1) Прибор " & uIn.sVersion & " (без решетки) с рамкой " & uIn.sFrame & ": "
        uOut.sDesc = uOut.sDesc & Format(uData.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        ' Step 1 was the device line, so numbering continues at 2. It then reaches 3 only if a
        ' grille line is written.
        [iN] = 2

        If uIn.sGrille <> L_NO Then

            'Calculate front dimension
            sTempCode = Nothing
            ' Front dimension is the length minus 3.2 for the 36 type (198 → 194.8) and minus 14.2
            ' for the 47 type (209 → 194.8). An unlisted length leaves it at 0, which makes the
            ' grille's scaled price and weight 0.
            Select Case uIn.iLength
                Case 178, 189
                    dFrontDim = 174.8
                Case 198, 209
                    dFrontDim = 194.8
                Case 218, 229
                    dFrontDim = 214.8
                Case 238, 249
                    dFrontDim = 234.8
                Case 258, 269
                    dFrontDim = 254.8
                Case 289
                    dFrontDim = 274.8
                Case 309
                    dFrontDim = 294.8
                Case 329
                    dFrontDim = 314.8
            End Select

            ' The colour is not part of the lookup code; it is appended only after the lookup, for
            ' the description.
            sTempCode = "GRIL0.32.8" & uIn.sGrille

            uOut.sName = Info.sFullName & " " & uIn.sVersion
            uData = FindAccessDBCode(sTempCode)
            If uData.sName = Nothing Then
                Return False
            End If

            'Calculate how mony meters are needed
            If uIn.sGrille <> "PNC" Then
                ' Record values are scaled linearly by dFrontDim / 100. For example, a front of
                ' 194.8 multiplies price and weight by 1.948.
                uData.dPrice = uData.dPrice * dFrontDim / 100
                uData.dFullPrice = uData.dFullPrice * dFrontDim / 100
                uData.dWeight = uData.dWeight * dFrontDim / 100
            Else
                ' PNC is charged in whole 50-unit pieces at half the record price each. For 194.8:
                ' 194.8 / 50 = 3.896, rounded up to 4, so 4 × price / 2. Weight still scales
                ' linearly.
                dMeterCount = dFrontDim / 50
                dMeterCount = Math.Ceiling(dMeterCount)
                uData.dPrice = dMeterCount * (uData.dPrice / 2)
                uData.dFullPrice = dMeterCount * (uData.dFullPrice / 2)
                uData.dWeight = uData.dWeight * dFrontDim / 100
            End If


            ' This only changes the text shown in the next description line.
            If uIn.sGrilleColor <> Nothing Then
                sTempCode = sTempCode & "." & uIn.sGrilleColor
            End If

            uOut.sDesc = uOut.sDesc & [iN].ToString & ") Решетка (" & sTempCode & " x " & dFrontDim & " см): "
            uOut.sDesc = uOut.sDesc & Format(uData.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
            [iN] = [iN] + 1

            'ADD Grille price to total
            uOut.dBasePrice = uOut.dBasePrice + uData.dPrice
            ' The grille's full price goes into dPrice and its base price into dBasePrice, so both
            ' totals include it.
            uOut.dPrice = uOut.dPrice + uData.dFullPrice
            uOut.dWeight = uOut.dWeight + uData.dWeight
        Else
            ' Without a grille, no front dimension or grille lookup is needed and the name gets a
            ' suffix.
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (без решетки)"
        End If

        'Round to significant digit
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' Only dPrice is rounded; dBasePrice and dWeight keep full precision. Away-from-zero turns
        ' 12.25 into 12.3, where the default banker's rounding would give 12.2.
        uOut.sDesc = uOut.sDesc & [iN].ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        ' The total shown here is the rounded dPrice.
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        uOut.sGroup = LotusInfo.sGroup 'Case Sensitive
        uOut.sDiscount = LotusInfo.sDiscount 'Must be with strong equality with data in Lotus

        Return True

    End Function

    ''' <summary>
    ''' Twelve grilles use FNA as their standard frame. Every other value, including DNC, SNC and
    ''' the no-grille text, gets FBL. The argument is only read, despite being ByRef.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", "RNA", "DNA", "SNA", "RSS", "ANA", "PNC"
                Return "FNA"
            Case Else
                Return "FBL"
        End Select
    End Function

End Class
