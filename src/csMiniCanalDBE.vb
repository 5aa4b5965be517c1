''' <summary>
''' Describes one radiator model to the shared base class. Initialize fills the option tables
''' (grilles, frames, corners, types, height and lengths), Make_Code turns a chosen configuration
''' into a full article code, and Make_Search_Code turns it into the shorter code of its base
''' database record. Calculate_All builds both codes and reads the base price, power, weight and N
''' value through FindAccessDBCode. It then adds surcharges for non-standard length, the
''' non-standard heat exchanger and corner versions, and subtracts grille and frame prices when
''' those parts are left out. Each pricing step appends a numbered line to uOut.sDesc, and any
''' missing record or disallowed combination ends the calculation with False. StandartFrameForGrille
''' gives the default frame for each grille, which decides whether a frame appears in the code.
''' </summary>
Public Class csMiniCanalDBE

    Inherits csRendario

    ''' <summary>
    ''' Marker for "no option", used as the last grille, the last frame and the first corner entry.
    ''' Every "is this part absent" test in the pricing and code logic compares against it, so the
    ''' tables and the comparisons must use the same text.
    ''' </summary>
    Const L_NO As String = "Нет"

    Sub New()

        MyBase.New()

    End Sub

    Public Overrides Sub Initialize()

        ' Fresh descriptor objects are created on each call, so calling Initialize again rebuilds
        ' the tables from scratch.
        Info = New csRendario.PRODUCT_DESC
        LotusInfo = New csRendario.LOTUS_DESC


        Info.sName = "Mini Canal DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "MD"
        Info.bPossibleDifferentLength = True
        Info.bPossibleNS = True

        ' Решетки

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

        ' Only the grilles at indexes 24, 25 and 27 get a colour list here; the other grilles keep
        ' whatever sColors the structure defaults to.
        Info.sGrille(24).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS

        ' Grille 27 is limited to two colour codes instead of the shared list.
        ReDim Info.sGrille(27).sColors(1)

        Info.sGrille(27).sColors(0) = "026"
        Info.sGrille(27).sColors(1) = "028"

        ' Рамки

        ReDim Info.sFrames(6)

        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        Info.sFrames(2).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sFrames(3).sFrame = "FDB"
        Info.sFrames(4).sFrame = "FBR"
        Info.sFrames(5).sFrame = "ZFR"
        Info.sFrames(6).sFrame = L_NO

        ' Fifteen corner choices. Entries 1 to 4 are single corners, and Calculate_All halves
        ' their price because it treats them as two circuits. Entries 5 to 14 are paired corners
        ' priced once.
        ReDim Info.sCorner(14)

        Info.sCorner(0) = L_NO
        Info.sCorner(1) = "M090"
        Info.sCorner(2) = "W090"
        Info.sCorner(3) = "M135"
        Info.sCorner(4) = "W135"

        ' Новые
        Info.sCorner(5) = "TW090/TM090"
        Info.sCorner(6) = "TW135/TM135"
        Info.sCorner(7) = "TW090/TM135"
        Info.sCorner(8) = "PW090/PW135"
        Info.sCorner(9) = "PW090/PW090"
        Info.sCorner(10) = "PM090/PM090"
        Info.sCorner(11) = "PM135/PM135"
        Info.sCorner(12) = "PW135/PW135"
        Info.sCorner(13) = "TW135/TM090"
        Info.sCorner(14) = "PM090/PM135"


        ReDim Info.uDimensionType(2)

        Info.uDimensionType(0).sType = "26"
        Info.uDimensionType(1).sType = "34"
        Info.uDimensionType(2).sType = "42"

        Dim i As Integer

        ' All three types share the same single height of 14 and the same sixteen standard
        ' lengths: 70 to 130 in steps of 10, then 150 to 310 in steps of 20.
        For i = 0 To 2

            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 14

            ReDim Info.uDimensionType(i).uHeight(0).iLength(15)

            Info.uDimensionType(i).uHeight(0).iLength(0) = 70
            Info.uDimensionType(i).uHeight(0).iLength(1) = 80
            Info.uDimensionType(i).uHeight(0).iLength(2) = 90
            Info.uDimensionType(i).uHeight(0).iLength(3) = 100
            Info.uDimensionType(i).uHeight(0).iLength(4) = 110
            Info.uDimensionType(i).uHeight(0).iLength(5) = 120
            Info.uDimensionType(i).uHeight(0).iLength(6) = 130

            Info.uDimensionType(i).uHeight(0).iLength(7) = 150
            Info.uDimensionType(i).uHeight(0).iLength(8) = 170
            Info.uDimensionType(i).uHeight(0).iLength(9) = 190
            Info.uDimensionType(i).uHeight(0).iLength(10) = 210

            Info.uDimensionType(i).uHeight(0).iLength(11) = 230
            Info.uDimensionType(i).uHeight(0).iLength(12) = 250
            Info.uDimensionType(i).uHeight(0).iLength(13) = 270
            Info.uDimensionType(i).uHeight(0).iLength(14) = 290
            Info.uDimensionType(i).uHeight(0).iLength(15) = 310

        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub


    ''' <summary>
    ''' Builds the code as: prefix, CL0 (or CZ0 for frame ZFR), a dot, formatted height, formatted
    ''' length and type, followed by a grille/frame/colour part, an optional corner and an optional
    ''' /NS. For example, grille DNA with no colour, frame FNA and no corner gives only /DNA as the
    ''' tail, because FNA is DNA's default frame.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Code = Info.sPrefix

        If uIn.sFrame <> "ZFR" Then

            Make_Code = Make_Code & "CL0"

        Else

            Make_Code = Make_Code & "CZ0"

        End If

        ' Код высоты

        Make_Code = Make_Code & "." & Format(uIn.iHeight, RENDARIO_000)

        ' Код длины

        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)

        ' Вид

        Make_Code = Make_Code & uIn.sType

        ' Without a grille, the tail names the frame, adding the frame colour only for FNC, or
        ' /000 when there is no frame either.
        If uIn.sGrille = L_NO Then

            If uIn.sFrame <> L_NO Then

                If uIn.sFrame = "FNC" Then

                    Make_Code = Make_Code & "." & uIn.sFrameColor

                End If

                Make_Code = Make_Code & "/" & uIn.sFrame

            Else

                Make_Code = Make_Code & "/" & "000"

            End If

        Else

            If uIn.sGrilleColor <> vbNullString Then

                If uIn.sFrame = "FNC" Then

                    ' When the FNC frame and the grille share a colour, that colour is written
                    ' once and the frame is left out. Otherwise both parts are written with their
                    ' own colours: frame colour, frame, grille, grille colour.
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

                    ' A frame is written only if it differs from the grille's default and is not
                    ' ZFR; ZFR is already expressed by CZ0 in the header. A grille unknown to
                    ' StandartFrameForGrille maps to L_NO, so any real frame other than ZFR is
                    ' then written.
                    If StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame AndAlso uIn.sFrame <> "ZFR" Then

                        Make_Code = Make_Code & "/" & uIn.sFrame

                    End If

                    Make_Code = Make_Code & "/" & uIn.sGrille

                End If


            Else

                If uIn.sFrame = "FNC" Then

                    Make_Code = Make_Code & "." & uIn.sFrameColor
                    Make_Code = Make_Code & "/" & uIn.sFrame
                    Make_Code = Make_Code & "/" & uIn.sGrille

                ElseIf StandartFrameForGrille(uIn.sGrille) <> uIn.sFrame AndAlso uIn.sFrame <> "ZFR" Then

                    Make_Code = Make_Code & "/" & uIn.sFrame
                    Make_Code = Make_Code & "/" & uIn.sGrille

                Else

                    Make_Code = Make_Code & "/" & uIn.sGrille

                End If

            End If

        End If

        ' The corner is appended as the full table text, so paired corners add two slash-separated
        ' parts.
        If uIn.sCorner <> L_NO Then _
            Make_Code = Make_Code & "/" & uIn.sCorner


        If uIn.bNS Then Make_Code = Make_Code & "/NS"

    End Function


    ''' <summary>
    ''' Uses the same header as Make_Code but keeps only the grille, with DNA substituted when there
    ''' is none. Colours, frame, corner and NS are ignored, so every such variant resolves to one
    ''' base database record.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Make_Search_Code = Info.sPrefix

        If uIn.sFrame <> "ZFR" Then

            Make_Search_Code = Make_Search_Code & "CL0"

        Else

            Make_Search_Code = Make_Search_Code & "CZ0"

        End If

        ' Код высоты

        Make_Search_Code = Make_Search_Code & "." & Format(uIn.iHeight, RENDARIO_000)

        ' Код длины

        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)

        ' Вид

        Make_Search_Code = Make_Search_Code & uIn.sType

        If uIn.sGrille = L_NO Then

            Make_Search_Code = Make_Search_Code & "/" & "DNA"

        Else

            Make_Search_Code = Make_Search_Code & "/" & uIn.sGrille

        End If

    End Function

    ''' <summary>
    ''' Returns False without a usable result when the length is out of range, a grille has no
    ''' frame, a corner is combined with grille RSS, or any database lookup comes back with an empty
    ''' name. uOut.sCode and part of sDesc may already be filled at that point.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        Dim lLen As Integer

        Dim lRightLen As Integer

        Dim lCircuits As Integer

        ' The code is built before the length is replaced, so it carries the length actually
        ' requested.
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf

        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf

        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf

        Dim bLenIsStandart As Boolean

        bLenIsStandart = Is_Length_Standart(uIn.iHeight, uIn.iLength)

        lLen = uIn.iLength

        If bLenIsStandart Then

            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf

        Else

            ' Non-standard lengths are accepted only from 70 to 490 inclusive.
            ' Find_Max_Closer_Length picks the catalogue length whose record is priced; the
            ' non-standard surcharge is added later.
            If lLen >= 70 AndAlso lLen <= 490 Then

                lRightLen = Find_Max_Closer_Length(uIn.iHeight, lLen)

            Else

                Return False

            End If


            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & lRightLen & vbCrLf

            ' The substituted length is needed only by Make_Search_Code below. The requested
            ' length is restored before the grille and frame deductions use it.
            uIn.iLength = lRightLen


        End If

        If uIn.bNS Then

            uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf

        End If

        uOut.sDesc = uOut.sDesc & "Тип решетки: " & uIn.sGrille & vbCrLf

        If uIn.sGrilleColor <> vbNullString Then
            uOut.sDesc = uOut.sDesc & "Цвет решетки: " & uIn.sGrilleColor & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & "Угловое исполнение: " & uIn.sCorner & vbCrLf


        ' A grille without a frame is rejected. The reverse case, a frame without a grille, is
        ' allowed and priced by deducting the grille.
        If uIn.sFrame = L_NO AndAlso uIn.sGrille <> L_NO Then

            Return False

        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        Dim uDBFields As DBFields

        uIn.iLength = lLen

        '''''''''' ЦЕНА ПРИБОРА И ПИТАНИЕ ''''''''''''''''''

        uDBFields = FindAccessDBCode(uOut.sBaseCode)

        If uDBFields.sName = vbNullString Then

            Return False

        Else

            uOut.sBaseName = uDBFields.sName
            uOut.dBasePrice = uDBFields.dPrice
            uOut.dPrice = uDBFields.dFullPrice
            uOut.dBasePower = uDBFields.dPower
            uOut.dNValue = uDBFields.dNValue
            uOut.dWeight = uDBFields.dWeight

        End If

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uDBFields.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        Dim n As Integer

        ' Numbering of the surcharge lines starts at 2. n is passed to Calculate_NS and
        ' Calculate_Surcharge so their lines continue the same sequence.
        n = 2

        If bLenIsStandart = False Then

            uDBFields = FindAccessDBCode("76960.003")

            If uDBFields.sName = vbNullString Then

                Return False

            End If

            uOut.dBasePrice = uOut.dBasePrice + uDBFields.dPrice
            uOut.dPrice = uOut.dPrice + uDBFields.dFullPrice

            uOut.sDesc = uOut.sDesc & n.ToString & ")" & " Доплата за нестандартную длину прибора (код 76960.003): " & Format(uDBFields.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

            n = n + 1

        End If

        ' '''''''Нестандартный теплообменник ''''''''''''

        If uIn.bNS Then

            Dim sTempType As String

            Dim sNSCode As String

            sTempType = uIn.sType

            ' Находим количество параллельных контуров

            Select Case uIn.sType

                Case "26", "34"

                    uIn.sType = "10"

                Case "42"

                    uIn.sType = "20"


            End Select


            If Calculate_NS(uIn, uOut, n) = False Then

                Return False

            End If

            uIn.sType = sTempType

            ' Доплата за конструктивное исполнение
            sNSCode = "JHL.MICA" & "/NS"

            If Calculate_Surcharge(sNSCode, uOut, n) = False Then

                Return False

            End If

        End If


        ''''''''''''''''''''''''''''''''''' Угловое исполнение '''''''''''''''''''''''''''''''''''

        If uIn.sCorner <> L_NO Then

            If uIn.sGrille = "RSS" Then

                Return False

            End If

        End If

        ' Corner codes join a base chosen by grille family, the formatted height, the type and the
        ' last three characters of the corner. For example, TW090/TM135 contributes 135 and M090
        ' contributes 090.
        If uIn.sCorner <> L_NO AndAlso uIn.sFrame <> L_NO Then

            Dim sCornerCode As String

            Select Case uIn.sGrille

                Case "DNA", "DBL", "DDB", "DBR", "SNA", "SBL", "SDB", "SBR", "DNC", "SNC", "PNC", "ANA"

                    sCornerCode = "76960."

                Case Else

                    sCornerCode = "76970."

            End Select

            sCornerCode = sCornerCode & Format(uIn.iHeight, RENDARIO_000)

            sCornerCode = sCornerCode & uIn.sType

            sCornerCode = sCornerCode & Right(uIn.sCorner, 3)


            ' Single corners are split across two circuits, so a stored price of 40 adds 20.
            ' Paired corners add the full price; weight is added undivided in both cases.
            Select Case uIn.sCorner

                Case "M090", "W090", "M135", "W135"

                    lCircuits = 2

                Case Else
                    lCircuits = 1

            End Select

            uDBFields = FindAccessDBCode(sCornerCode)

            If uDBFields.sName = vbNullString Then

                Return False
            End If

            uDBFields.dPrice = uDBFields.dPrice / lCircuits
            uDBFields.dFullPrice = uDBFields.dFullPrice / lCircuits

            uOut.dBasePrice = uOut.dBasePrice + uDBFields.dPrice
            uOut.dPrice = uOut.dPrice + uDBFields.dFullPrice
            uOut.dWeight = uOut.dWeight + uDBFields.dWeight

            uOut.sDesc = uOut.sDesc & n.ToString & ")" & " Доплата за угловое исполнение (" & sCornerCode & "): " & Format(uDBFields.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

            n = n + 1

        ElseIf uIn.sCorner <> L_NO AndAlso uIn.sFrame = L_NO Then

            Dim sEmptyCornerCode As String

            Select Case uIn.sCorner

                Case "M090", "W090", "M135", "W135"

                    sEmptyCornerCode = "JHL.MICA_EMPTY_SINGLE_CORNER"

                Case Else

                    sEmptyCornerCode = "JHL.MICA_EMPTY_DOUBLE_CORNER"

            End Select

            If Calculate_Surcharge(sEmptyCornerCode, uOut, n) = False Then

                Return False

            End If

        End If

        '''''Решетка ''''

        If uIn.sGrille = L_NO Then

            Dim sGrilleCode As String

            ' The grille code is derived from the type minus 1.2; for example, type 26 gives
            ' GRIL0.24.8DNA. The Replace turns a comma decimal separator into a dot on cultures
            ' that print one.
            sGrilleCode = "GRIL0." & (CDbl(uIn.sType) - 1.2) & "DNA"

            sGrilleCode = sGrilleCode.Replace(",", ".")

            uDBFields = FindAccessDBCode(sGrilleCode)

            If uDBFields.sName = vbNullString Then

                Return False

            End If

            Dim dCoef As Double

            Dim dFullPrice As Double
            Dim dWeight As Double


            ' The stored grille price is per 100 length units and is scaled by the length minus
            ' 1.2. Length 100 gives a factor of 0.988, so a price of 50 yields 49.4 to subtract.
            ' Prices are rounded to one decimal away from zero; weight is not rounded.
            dCoef = uDBFields.dPrice * (uIn.iLength - 1.2) / 100.0
            dFullPrice = uDBFields.dFullPrice * (uIn.iLength - 1.2) / 100.0

            dCoef = Math.Round(dCoef, 1, MidpointRounding.AwayFromZero)
            dFullPrice = Math.Round(dFullPrice, 1, MidpointRounding.AwayFromZero)

            dWeight = uDBFields.dWeight * (uIn.iLength - 1.2) / 100.0

            uOut.dBasePrice = uOut.dBasePrice - dCoef
            uOut.dPrice = uOut.dPrice - dFullPrice
            uOut.dWeight = uOut.dWeight - dWeight
            uOut.sDesc = uOut.sDesc & n.ToString & ")" & " Минус стоимость решетки (" & sGrilleCode & ") x " & Replace(uIn.iLength - 1.2, ",", ".") & " см: " & Format(dFullPrice, "-0.00") & " €." & vbCrLf

            n = n + 1

        End If

        If uIn.sFrame = L_NO Then

            Dim sFrameCode As String

            ' The frame price is scaled by the full length over 100 and is not rounded before it
            ' is subtracted.
            sFrameCode = "FRML0." & uIn.sType & ".0FNA"

            uDBFields = FindAccessDBCode(sFrameCode)

            If uDBFields.sName = vbNullString Then

                Return False

            End If

            Dim dCoef As Double

            Dim dFullPrice As Double
            Dim dWeight As Double


            dCoef = uDBFields.dPrice * (uIn.iLength) / 100.0
            dFullPrice = uDBFields.dFullPrice * (uIn.iLength) / 100.0
            dWeight = uDBFields.dWeight * (uIn.iLength) / 100.0

            uOut.dBasePrice = uOut.dBasePrice - dCoef
            uOut.dPrice = uOut.dPrice - dFullPrice
            uOut.dWeight = uOut.dWeight - dWeight

            uOut.sDesc = uOut.sDesc & n.ToString & ")" & " Минус стоимость рамки (" & sFrameCode & ") x " & Replace(uIn.iLength, ",", ".") & " см: " & Format(dFullPrice, "-0.00") & " €." & vbCrLf

            n = n + 1

        End If

        ' Окончательное округление

        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)

        uOut.sDesc = uOut.sDesc & n.ToString & ")" & " Округление до десятых." & vbCrLf

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO


        ' The name is marked non-standard when either the length is non-standard or the NS
        ' exchanger is chosen.
        If bLenIsStandart = True And uIn.bNS = False Then

            uOut.sName = Info.sFullName

        Else

            uOut.sName = Info.sFullName & " (нестандартный)"

        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

    ''' <summary>
    ''' Maps each grille to its default frame, and anything unlisted to L_NO. Make_Code uses this to
    ''' decide whether the chosen frame must be spelled out. The ByRef argument is only read.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String

        Select Case sGrille

            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", "RNA", "DNA", "SNA", "RSS", "PNC", "ANA"

                StandartFrameForGrille = "FNA"

            Case "RBL", "DBL", "SBL", "SDB"

                StandartFrameForGrille = "FBL"

            Case "DNC", "SNC"

                StandartFrameForGrille = "FNC"

            Case "RBR", "SBR", "DBR"

                StandartFrameForGrille = "FBR"

            Case "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RDB", "DDB"

                StandartFrameForGrille = "FDB"

            Case Else

                StandartFrameForGrille = L_NO

        End Select

    End Function

End Class
