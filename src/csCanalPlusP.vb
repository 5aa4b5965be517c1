' Prices and codes one radiator product line. Initialize must run first: it fills the shared Info
' catalogue (grilles, frames, nine dimension types with heights, versions and lengths) and the
' LotusInfo labels, and the other methods read Info.sPrefix, Info.sName and Info.sFullName from
' it. Make_Code builds the full article code from an input selection, and Make_Search_Code builds
' the shorter code without grille or colours. Calculate_All looks up the base radiator by that
' short code through modDBs.FindAccessDBCode, adds a grille priced by length, and writes a
' step-by-step Russian description into uOut. StandartFrameForGrille gives each grille its default
' frame, and both code building and the description depend on it.
Option Strict Off
Option Explicit On

Public Class csCanalPlusP : Inherits csRendario

' Переменные и константы

#Region " Переменые и константы "

    ''' <summary>
    ''' Marks the "no grille" choice: it is the last grille entry in the catalogue, and Make_Code,
    ''' Calculate_All and StandartFrameForGrille branch on it, so changing it changes both the entry
    ''' and every comparison.
    ''' </summary>
    Private Const L_NO As String = "Нет"

    '*******************************************************************************

#End Region

#Region " Функции "

#Region " Основные функции "

    Public Sub New()
        MyBase.New()
    End Sub

    '*******************************************************************************

    Public Overrides Sub Initialize()
        Dim i, k As Integer
        ' Both descriptors are replaced on each call, so any catalogue built before is discarded.
        Info = New PRODUCT_DESC()
        LotusInfo = New LOTUS_DESC()
        Info.sName = "Canal Plus Polyester"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "CP"
        Info.bVersion = True
        ' ReDim(29) gives 30 entries, indices 0 to 29. Only DNC, SNC and PNC receive colour lists
        ' here; the other grilles leave sColors unset.
        ReDim Info.sGrille(29)
        Info.sGrille(0).sGrille = "DMN"
        Info.sGrille(1).sGrille = "DON"
        Info.sGrille(2).sGrille = "DBN"
        Info.sGrille(3).sGrille = "DMV"
        Info.sGrille(4).sGrille = "DOV"
        Info.sGrille(5).sGrille = "DBV"
        Info.sGrille(6).sGrille = "RMN"
        Info.sGrille(7).sGrille = "RMV"
        Info.sGrille(8).sGrille = "RON"
        Info.sGrille(9).sGrille = "RBN"
        Info.sGrille(10).sGrille = "ROV"
        Info.sGrille(11).sGrille = "RBV"
        Info.sGrille(12).sGrille = "RNA"
        Info.sGrille(13).sGrille = "RBL"
        Info.sGrille(14).sGrille = "RDB"
        Info.sGrille(15).sGrille = "RBR"
        Info.sGrille(16).sGrille = "DNA"
        Info.sGrille(17).sGrille = "DBL"
        Info.sGrille(18).sGrille = "DDB"
        Info.sGrille(19).sGrille = "DBR"
        Info.sGrille(20).sGrille = "SNA"
        Info.sGrille(21).sGrille = "SBL"
        Info.sGrille(22).sGrille = "SDB"
        Info.sGrille(23).sGrille = "SBR"
        Info.sGrille(24).sGrille = "DNC"
        Info.sGrille(25).sGrille = "SNC"
        Info.sGrille(26).sGrille = "RSS"
        Info.sGrille(27).sGrille = "PNC"
        Info.sGrille(28).sGrille = "ANA"
        Info.sGrille(29).sGrille = L_NO
        Info.sGrille(24).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(27).sColors = New String() {"026", "028"}
        ' Three frames, and only FNC carries a colour list, which matches Make_Code appending
        ' sFrameColor only when the frame is FNC.
        ReDim Info.sFrames(2)
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        Info.sFrames(2).sColors = RENDARIO_ALL_GRILLES_COLORS
        ' Nine types in three groups of three. Each group shares one version, four heights and one
        ' length list, and Calculate_All maps the same groups ("35/37/43", "39/41/47", "51/53/59")
        ' to grille widths.
        ReDim Info.uDimensionType(8)
        Info.uDimensionType(0).sType = "35"
        Info.uDimensionType(1).sType = "39"
        Info.uDimensionType(2).sType = "51"
        For i = 0 To 2
            ReDim Info.uDimensionType(i).uHeight(3)
            Info.uDimensionType(i).uHeight(0).iHeight = 38
            Info.uDimensionType(i).uHeight(1).iHeight = 48
            Info.uDimensionType(i).uHeight(2).iHeight = 58
            Info.uDimensionType(i).uHeight(3).iHeight = 68
            ' UBound of the height array is 3, so each of the four heights gets its own new
            ' version and length arrays.
            For k = 0 To UBound(Info.uDimensionType(i).uHeight, 1)
                Info.uDimensionType(i).uHeight(k).sVersion = New String() {"R 2.5"}
                ' The R 3.0 lengths are these plus 2 and the R 4.0 lengths these plus 8, so the
                ' same position in every list maps to one dNom value in Calculate_All.
                Info.uDimensionType(i).uHeight(k).iLength = New Integer() {121, 131, 141, 161, 181, 201, 221, 241, 261, 281, 301, 321}
            Next
        Next
        Info.uDimensionType(3).sType = "37"
        Info.uDimensionType(4).sType = "41"
        Info.uDimensionType(5).sType = "53"
        For i = 3 To 5
            ReDim Info.uDimensionType(i).uHeight(3)
            Info.uDimensionType(i).uHeight(0).iHeight = 39
            Info.uDimensionType(i).uHeight(1).iHeight = 49
            Info.uDimensionType(i).uHeight(2).iHeight = 59
            Info.uDimensionType(i).uHeight(3).iHeight = 69
            For k = 0 To UBound(Info.uDimensionType(i).uHeight, 1)
                Info.uDimensionType(i).uHeight(k).sVersion = New String() {"R 3.0"}
                Info.uDimensionType(i).uHeight(k).iLength = New Integer() {123, 133, 143, 163, 183, 203, 223, 243, 263, 283, 303, 323}
            Next
        Next
        Info.uDimensionType(6).sType = "43"
        Info.uDimensionType(7).sType = "47"
        Info.uDimensionType(8).sType = "59"
        ' UBound of uDimensionType is 8, so this loop covers types 6 to 8.
        For i = 6 To UBound(Info.uDimensionType, 1)
            ReDim Info.uDimensionType(i).uHeight(3)
            Info.uDimensionType(i).uHeight(0).iHeight = 42
            Info.uDimensionType(i).uHeight(1).iHeight = 52
            Info.uDimensionType(i).uHeight(2).iHeight = 62
            Info.uDimensionType(i).uHeight(3).iHeight = 72
            For k = 0 To UBound(Info.uDimensionType(i).uHeight, 1)
                Info.uDimensionType(i).uHeight(k).sVersion = New String() {"R 4.0"}
                Info.uDimensionType(i).uHeight(k).iLength = New Integer() {129, 139, 149, 169, 189, 209, 229, 249, 269, 289, 309, 329}
            Next
        Next
        ' Both labels are copied into uOut at the end of a successful Calculate_All.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    '*******************************************************************************

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Code is prefix, version number and a dot, height and length formatted with RENDARIO_000,
        ' then type. Then come frame, grille and colour parts. An unrecognised version adds
        ' nothing after the prefix. Example: R 2.5, DMN grille, FNA frame, no colour gives
        ' "CP250." + height + length + "35/DMN"; the frame is left out because FNA is the standard
        ' frame for DMN.
        Make_Code = Info.sPrefix
        Select Case uIn.sVersion
            Case "R 2.5"
                Make_Code = Make_Code & "250."
            Case "R 3.0"
                Make_Code = Make_Code & "300."
            Case "R 4.0"
                Make_Code = Make_Code & "400."
        End Select
        Make_Code = Make_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & uIn.sType
        ' Without a grille the frame is always written, preceded by its colour only for FNC.
        If uIn.sGrille = L_NO Then
            If uIn.sFrame = "FNC" Then Make_Code = Make_Code & "." & uIn.sFrameColor
            Make_Code = Make_Code & "/" & uIn.sFrame
        Else
            ' A string compared with Nothing in VB equals the empty string, so both Nothing and ""
            ' count as no grille colour.
            If uIn.sGrilleColor <> Nothing Then
                If uIn.sFrame = "FNC" Then
                    ' With matching colours only one colour and the grille are written and FNC is
                    ' left out. With different colours the output is
                    ' ".frameColour/FNC/grille.grilleColour".
                    If uIn.sFrameColor = uIn.sGrilleColor Then
                        Make_Code = Make_Code & "." & uIn.sGrilleColor
                        Make_Code = Make_Code & "/" & uIn.sGrille
                    Else
                        Make_Code = Make_Code & "." & uIn.sFrameColor
                        Make_Code = Make_Code & "/" & uIn.sFrame
                        Make_Code = Make_Code & "/" & uIn.sGrille
                        Make_Code = Make_Code & "." & uIn.sGrilleColor
                    End If
                Else
                    Make_Code = Make_Code & "." & uIn.sGrilleColor
                    ' A non-FNC frame is written only when it differs from the grille's standard
                    ' frame, for example ".colour/FBL/DMN" versus ".colour/DMN" with FNA.
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then Make_Code = Make_Code & "/" & uIn.sFrame
                    Make_Code = Make_Code & "/" & uIn.sGrille
                End If
            Else
                ' With no grille colour, FNC still writes its own colour and both the frame and
                ' the grille names.
                If uIn.sFrame = "FNC" Then
                    Make_Code = Make_Code & "." & uIn.sFrameColor
                    Make_Code = Make_Code & "/" & uIn.sFrame
                    Make_Code = Make_Code & "/" & uIn.sGrille
                Else
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame Then
                        Make_Code = Make_Code & "/" & uIn.sFrame
                    End If
                    Make_Code = Make_Code & "/" & uIn.sGrille
                End If
            End If
        End If
    End Function

    '*******************************************************************************

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Same head as Make_Code but always ends in "/" and the frame, ignoring grille and
        ' colours, so every grille variant of one radiator resolves to the same base record.
        Make_Search_Code = Info.sPrefix
        Select Case uIn.sVersion
            Case "R 2.5"
                Make_Search_Code = Make_Search_Code & "250."
            Case "R 3.0"
                Make_Search_Code = Make_Search_Code & "300."
            Case "R 4.0"
                Make_Search_Code = Make_Search_Code & "400."
        End Select
        Make_Search_Code = Make_Search_Code & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & uIn.sType
        Make_Search_Code = Make_Search_Code & "/" & uIn.sFrame
    End Function

    '*******************************************************************************

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' On a failed lookup the function returns False with uOut only partly filled (sCode,
        ' sDesc, and maybe sBaseCode and base values).
        Dim uRadiator, uGrille As modDBs.DBFields
        Dim iLine, iHeight As Integer
        Dim sCodeGrille As String
        Dim dCoeff, dNom As Double

        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Рамка: " & uIn.sFrame & ", "
        ' Uses the same standard-frame rule as Make_Code, so the description agrees with whether
        ' the frame appears in the code.
        If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
            uOut.sDesc = uOut.sDesc & "стандартная"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартная"
        End If
        uOut.sDesc = uOut.sDesc & Chr(13) & Chr(10)
        If uIn.sFrameColor <> Nothing Then uOut.sDesc = uOut.sDesc & "Цвет рамки: " & uIn.sFrameColor & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & Chr(13) & Chr(10)
        If uIn.sGrilleColor <> Nothing Then uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        ' Right converts the height to a string under Option Strict Off. Every catalogue height
        ' ends in 8, 9 or 2, so 38, 48 and 58 all become 68, and so on: the base lookup always
        ' uses the tallest height of the group. This runs after uOut.sCode and the description
        ' have already used the original height.
        Select Case Microsoft.VisualBasic.Right(uIn.iHeight, 1)
            Case "8"
                uIn.iHeight = CInt("68")
            Case "9"
                uIn.iHeight = CInt("69")
            Case "2"
                uIn.iHeight = CInt("72")
        End Select

        uOut.sBaseCode = Make_Search_Code(uIn)
        uRadiator = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' A record whose sName is Nothing counts as not found.
        If uRadiator.sName = Nothing Then
            Calculate_All = False
            Exit Function
        End If
        uOut.sBaseName = uRadiator.sName
        uOut.dBasePrice = uRadiator.dPrice
        ' dBasePrice starts from the record's dPrice and dPrice from its dFullPrice; the grille
        ' amounts are added to each separately.
        uOut.dPrice = uRadiator.dFullPrice
        uOut.dBasePower = uRadiator.dPower
        uOut.dNValue = uRadiator.dNValue
        uOut.dWeight = uRadiator.dWeight
        uOut.sDesc = uOut.sDesc & "1) Прибор " & uIn.sVersion & " (без решетки) с рамкой "
        uOut.sDesc = uOut.sDesc & uIn.sFrame & ": "
        uOut.sDesc = uOut.sDesc & Format(uRadiator.dFullPrice, RENDARIO_ROUND) & " €." & _
                     Chr(13) & Chr(10)

        iLine = 2
        If uIn.sGrille <> L_NO Then
            ' Example: type "39" with RBL gives "GRIL0.32.8RBL". A type outside the three groups
            ' adds no width part.
            sCodeGrille = "GRIL0."
            Select Case uIn.sType
                Case "35", "37", "43"
                    sCodeGrille = sCodeGrille & "28.8"
                Case "39", "41", "47"
                    sCodeGrille = sCodeGrille & "32.8"
                Case "51", "53", "59"
                    sCodeGrille = sCodeGrille & "44.8"
            End Select
            sCodeGrille = sCodeGrille & uIn.sGrille
            ' Each of the twelve length steps maps to one nominal grille length shared by all
            ' three versions, for example 141, 143 and 149 all give 134.8.
            Select Case uIn.iLength
                Case 121, 123, 129
                    dNom = 114.8
                Case 131, 133, 139
                    dNom = 124.8
                Case 141, 143, 149
                    dNom = 134.8
                Case 161, 163, 169
                    dNom = 154.8
                Case 181, 183, 189
                    dNom = 174.8
                Case 201, 203, 209
                    dNom = 194.8
                Case 221, 223, 229
                    dNom = 214.8
                Case 241, 243, 249
                    dNom = 234.8
                Case 261, 263, 269
                    dNom = 254.8
                Case 281, 283, 289
                    dNom = 274.8
                Case 301, 303, 309
                    dNom = 294.8
                Case 321, 323, 329
                    dNom = 314.8
            End Select
            uOut.sName = Info.sFullName & " " & uIn.sVersion
            uGrille = modDBs.FindAccessDBCode(sCodeGrille)

            If uGrille.sName = Nothing Then
                Calculate_All = False
                Exit Function
            End If

            If uIn.sGrille <> "PNC" Then
                ' Record values are scaled per 100 of nominal length: dNom 134.8 and a price of 40
                ' give 53.92.
                uGrille.dPrice = uGrille.dPrice * dNom / 100
                uGrille.dFullPrice = uGrille.dFullPrice * dNom / 100
                uGrille.dWeight = uGrille.dWeight * dNom / 100
            Else
                ' PNC is priced by started pieces of 50: 134.8 / 50 = 2.696, rounded up to 3,
                ' giving 3 × price / 2. Weight stays linear as for other grilles.
                dCoeff = dNom / 50
                dCoeff = Math.Ceiling(dCoeff)
                uGrille.dPrice = dCoeff * (uGrille.dPrice / 2)
                uGrille.dFullPrice = dCoeff * (uGrille.dFullPrice / 2)
                uGrille.dWeight = uGrille.dWeight * dNom / 100
            End If
            uOut.dBasePrice = uOut.dBasePrice + uGrille.dPrice
            uOut.dPrice = uOut.dPrice + uGrille.dFullPrice
            uOut.dWeight = uOut.dWeight + uGrille.dWeight
            ' The colour is appended only for the description line, after the lookup, so the
            ' lookup code stays uncoloured.
            If uIn.sGrilleColor <> Nothing Then sCodeGrille = sCodeGrille & "." & uIn.sGrilleColor
            uOut.sDesc = uOut.sDesc & iLine.ToString & ") Решетка (" & sCodeGrille & " x "
            uOut.sDesc = uOut.sDesc & dNom & " см): "
            uOut.sDesc = uOut.sDesc & Format(uGrille.dFullPrice, RENDARIO_ROUND) & " €." & _
                         Chr(13) & Chr(10)
            iLine = iLine + 1
        Else
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (без решетки)"
        End If

        ' Only dPrice is rounded to one decimal, away from zero, for example 53.96 becomes 54.0;
        ' dBasePrice keeps full precision.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iLine.ToString & ") Округление до десятых." & _
                     Chr(13) & Chr(10)
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & _
                     Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        ' A second lookup by the full code: if it finds a record, its weight, power and NValue
        ' replace the summed or base values, but the prices are kept.
        uRadiator = modDBs.FindAccessDBCode(uOut.sCode)
        If uRadiator.sName <> Nothing Then
            uOut.dWeight = uRadiator.dWeight
            uOut.dBasePower = uRadiator.dPower
            uOut.dNValue = uRadiator.dNValue
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        Calculate_All = True
    End Function

    '*******************************************************************************

    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        ' Maps each of the 29 named grilles in the catalogue to FNA, FBL or FNC. L_NO returns
        ' L_NO, and any other string falls through to FNA. The ByRef argument is not modified.
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", "RNA", "DNA", _
                 "SNA", "RSS", "ANA", "PNC"
                StandartFrameForGrille = "FNA"
                Exit Function
            Case "RBL", "DBL", "SBL", "SDB"
                StandartFrameForGrille = "FBL"
                Exit Function
            Case "DNC", "SNC"
                StandartFrameForGrille = "FNC"
                Exit Function
            Case "RBR", "SBR", "DBR"
                StandartFrameForGrille = "FBL"
                Exit Function
            Case "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RDB", "DDB"
                StandartFrameForGrille = "FBL"
                Exit Function
        End Select
        If sGrille = L_NO Then
            StandartFrameForGrille = L_NO
            Exit Function
        Else
            StandartFrameForGrille = "FNA"
        End If
    End Function

#End Region

#End Region

End Class
