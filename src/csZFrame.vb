' Describes a Rendario Z-shaped frame sold alone or as a kit with a grille, and builds its order
' code and price. Initialize fills the grille, frame, width and length lists. Make_Code builds
' either a frame code starting with "FRMZ0." or a kit code starting with "GAFZ0.", and it uses
' StandartFrameForGrille to decide whether the frame must be named in the kit code. Calculate_All
' prices the frame by its width and length from a database entry. It then adds a grille priced
' from a separate code with width and length reduced by 1.2, rounds the total and writes a
' step-by-step description.
Imports System.Math
Imports CalleTix.modDBs

Public Class csZFrame
    Inherits csRendario

    ''' <summary>
    ''' Marks "no grille". It is grille entry 0, it is the value Make_Code and Calculate_All test to
    ''' skip the grille, and it is the fallback answer of StandartFrameForGrille.
    ''' </summary>
    Private Const L_NO As String = "Нет"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Z-Frame"
        Info.sFullName = "Z-образная рамка Rendario"
        Info.sPrefix = "FRMZ0."
        Info.bPossibleDifferentLength = True

        'Решетки........................................................................
        ReDim Info.sGrille(29)
        Info.sGrille(0).sGrille = L_NO
        Info.sGrille(1).sGrille = "DMN"
        Info.sGrille(2).sGrille = "DON"
        Info.sGrille(3).sGrille = "DBN"

        Info.sGrille(4).sGrille = "DMV"
        Info.sGrille(5).sGrille = "DOV"
        Info.sGrille(6).sGrille = "DBV"

        Info.sGrille(7).sGrille = "RMN"
        Info.sGrille(8).sGrille = "RMV"
        Info.sGrille(9).sGrille = "RON"
        Info.sGrille(10).sGrille = "RBN"
        Info.sGrille(11).sGrille = "ROV"
        Info.sGrille(12).sGrille = "RBV"

        Info.sGrille(13).sGrille = "RNA"
        Info.sGrille(14).sGrille = "RBL"
        Info.sGrille(15).sGrille = "RDB"
        Info.sGrille(16).sGrille = "RBR"

        Info.sGrille(17).sGrille = "DNA"
        Info.sGrille(18).sGrille = "DBL"
        Info.sGrille(19).sGrille = "DDB"
        Info.sGrille(20).sGrille = "DBR"

        Info.sGrille(21).sGrille = "SNA"
        Info.sGrille(22).sGrille = "SBL"
        Info.sGrille(23).sGrille = "SDB"
        Info.sGrille(24).sGrille = "SBR"

        Info.sGrille(25).sGrille = "DNC"
        Info.sGrille(26).sGrille = "SNC"
        ' DNC, SNC and PNC are the only grilles given colour lists. They are also the only ones
        ' whose colour Make_Code appends.
        Info.sGrille(25).sColors = RENDARIO_ALL_GRILLES_COLORS
        Info.sGrille(26).sColors = RENDARIO_ALL_GRILLES_COLORS

        Info.sGrille(27).sGrille = "RSS"

        Info.sGrille(28).sGrille = "PNC"
        Info.sGrille(28).sColors = New String(1) {"026", "028"}

        Info.sGrille(29).sGrille = "ANA"

        'Рамки...........................................................................
        ReDim Info.sFrames(4)
        Info.sFrames(0).sFrame = "FBL"
        Info.sFrames(1).sFrame = "FNA"
        Info.sFrames(2).sFrame = "FNC"
        ' The FNC frame offers the same colour list as the DNC grille.
        Info.sFrames(2).sColors = Info.sGrille(25).sColors
        Info.sFrames(3).sFrame = "FDB"
        Info.sFrames(4).sFrame = "FBR"

        'Размеры.........................................................................
        ReDim Info.uDimensionType(10)

        ' Each sType is a frame width, shown as "Ширина рамки". It goes straight into the codes
        ' and, minus 1.2, into the grille's database code.
        Info.uDimensionType(0).sType = "14"
        Info.uDimensionType(1).sType = "18"
        Info.uDimensionType(2).sType = "26"
        Info.uDimensionType(3).sType = "30"
        Info.uDimensionType(4).sType = "34"
        Info.uDimensionType(5).sType = "38"
        Info.uDimensionType(6).sType = "42"
        Info.uDimensionType(7).sType = "46"
        Info.uDimensionType(8).sType = "50"
        Info.uDimensionType(9).sType = "54"
        Info.uDimensionType(10).sType = "58"

        Dim i As Integer
        For i = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(i).uHeight(0)
            ' Every width has one height entry, set to 0, and the preset lengths 100 to 400.
            ' Calculate_All accepts any length from 20 to 800.
            Info.uDimensionType(i).uHeight(0).iHeight = 0
            ReDim Info.uDimensionType(i).uHeight(0).iLength(3)
            Info.uDimensionType(i).uHeight(0).iLength(0) = 100
            Info.uDimensionType(i).uHeight(0).iLength(1) = 200
            Info.uDimensionType(i).uHeight(0).iLength(2) = 300
            Info.uDimensionType(i).uHeight(0).iLength(3) = 400
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        ' For example, type "26", frame "FNA" and length 150 give "FRMZ0.26.0FNA150.0".
        sCode = Info.sPrefix & uIn.sType & ".0" & uIn.sFrame & _
        Format(uIn.iLength, "000.0")

        If uIn.sFrame = "FNC" Then sCode = sCode & "/" & uIn.sFrameColor

        ' Choosing a grille discards the frame code and starts a kit code from the grille name
        ' instead.
        If uIn.sGrille <> L_NO Then
            sCode = "GAFZ0." & uIn.sType & ".0" & uIn.sGrille & _
            Format(uIn.iLength, "000.0")
            ' When the chosen frame is the grille's standard frame, only coloured grilles add
            ' "/colour". For example, DNC with colour c and frame FNC in colour c ends in "/c",
            ' while frame colour d makes it end in "/c/FNC.d".
            If StandartFrameForGrille(uIn.sGrille) = uIn.sFrame Then
                If uIn.sGrille = "SNC" Or uIn.sGrille = "DNC" Or _
                uIn.sGrille = "PNC" Then
                    sCode = sCode & "/" & uIn.sGrilleColor
                    If uIn.sFrame = "FNC" AndAlso uIn.sFrameColor <> uIn.sGrilleColor _
                    Then sCode = sCode & "/" & uIn.sFrame & "." & _
                        uIn.sFrameColor
                End If
            Else
                ' When the frame is not the standard one, its name is always appended. For
                ' example, grille DMN with frame FBL, type 26 and length 150 gives
                ' "GAFZ0.26.0DMN150.0/FBL".
                If uIn.sGrille = "SNC" Or uIn.sGrille = "DNC" Or _
                uIn.sGrille = "PNC" Then sCode = sCode & "/" & uIn.sGrilleColor
                sCode = sCode & "/" & uIn.sFrame
                If uIn.sFrame = "FNC" Then sCode = sCode & "." _
                    & uIn.sFrameColor
            End If
        End If
        ' Under a culture that uses a comma as the decimal separator, Format writes "150,0", and
        ' this line turns it into "150.0".
        sCode = Replace(sCode, ",", ".")

        Make_Code = sCode
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        ' Frame, grille and length are ignored here, so every frame of one width is priced from
        ' the FNA entry, e.g. "FRMZ0.26.0FNA".
        Make_Search_Code = Info.sPrefix & uIn.sType & ".0FNA"
    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, _
    ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim dFPrice As Double, dPrice As Double, dWeight As Double
        Dim sDBCode As String
        Dim uDBFields As DBFields
        Dim iCount As Integer

        ' The code and input summary are written before any check, so uOut keeps them even when
        ' the function returns False.
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." + vbNewLine
        uOut.sDesc = uOut.sDesc + "Код: " + uOut.sCode + vbNewLine
        uOut.sDesc = uOut.sDesc + "Наименование: " + Info.sName + vbNewLine
        uOut.sDesc = uOut.sDesc + "Ширина рамки: " + uIn.sType + vbNewLine
        uOut.sDesc = uOut.sDesc + "Длина рамки: " + CStr(uIn.iLength) + vbNewLine
        uOut.sDesc = uOut.sDesc + "Тип рамки: " + uIn.sFrame + vbNewLine
        If uIn.sFrameColor <> vbNullString Then uOut.sDesc = uOut.sDesc + _
        "Цвет рамки: " + uIn.sFrameColor + vbNewLine

        uOut.sDesc = uOut.sDesc + "Тип решетки: " + uIn.sGrille + vbNewLine
        If uIn.sGrilleColor <> vbNullString Then uOut.sDesc = uOut.sDesc + _
        "Цвет решетки: " + uIn.sGrilleColor + vbNewLine

        uOut.sDesc = uOut.sDesc + CALC_METHOD

        'Есть ли код в базе? Получение всех данных...
        If uIn.iLength < 20 Or uIn.iLength > 800 Then Return False
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' An empty sName from the lookup is treated as "code not in the database" and ends the
        ' calculation with False.
        uDBFields = FindAccessDBCode(uOut.sBaseCode)
        If uDBFields.sName = vbNullString Then Return False

        ' Database values apply per 100 units of length (centimetres in the text). For example,
        ' dFullPrice 40 at length 150 gives 60.
        uOut.dBasePrice = (uDBFields.dPrice * uIn.iLength) / 100
        uOut.dPrice = (uDBFields.dFullPrice * uIn.iLength) / 100
        uOut.dWeight = (uDBFields.dWeight * uIn.iLength) / 100

        iCount = 1
        uOut.sDesc = uOut.sDesc + iCount.ToString + ") Рамка (" _
        + uOut.sBaseCode + ") x " _
        + Replace(CStr(uIn.iLength), ",", ".") + " см: "
        uOut.sDesc = uOut.sDesc + Format(uOut.dPrice, RENDARIO_ROUND) + " €." & vbNewLine
        iCount += 1

        If uIn.sGrille <> L_NO Then
            'Вычисление цены решетки..........................................
            sDBCode = "GRIL0."
            ' The grille is 1.2 narrower than the frame: "26" gives 24.8 and the code
            ' "GRIL0.24.8DMN". Joining a Double can produce "24,8", which the next Replace fixes.
            Dim iWidth As Double = CDbl(uIn.sType) - 1.2
            sDBCode = sDBCode & iWidth & uIn.sGrille
            sDBCode = Replace(sDBCode, ",", ".")
            uDBFields = FindAccessDBCode(sDBCode)
            If uDBFields.sName = vbNullString Then Return False

            If uIn.sGrille <> "PNC" Then
                ' The grille length is also reduced by 1.2, so a 150 frame gets a 148.8 grille.
                dPrice = (uDBFields.dPrice * (uIn.iLength - 1.2)) / 100
                dFPrice = (uDBFields.dFullPrice * (uIn.iLength - 1.2)) / 100
                dWeight = (uDBFields.dWeight * (uIn.iLength - 1.2)) / 100
            Else
                ' PNC is priced in pieces of 50 at half the database price each. For example,
                ' 148.8 / 50 = 2.976 rounds up to 3 pieces, which costs 1.5 times dFullPrice. Its
                ' weight still follows the length.
                Dim dGrillePieces As Double = (uIn.iLength - 1.2) / 50
                dGrillePieces = Math.Ceiling(dGrillePieces)
                dPrice = dGrillePieces * (uDBFields.dPrice / 2)
                dFPrice = dGrillePieces * (uDBFields.dFullPrice / 2)
                dWeight = (uDBFields.dWeight * (uIn.iLength - 1.2)) / 100
            End If

            uOut.sDesc = uOut.sDesc + iCount.ToString + ") Решетка (" _
            + sDBCode + ") x " _
            + Replace(CStr(uIn.iLength - 1.2), ",", ".") + " см: "
            uOut.sDesc = uOut.sDesc + Format(dFPrice, RENDARIO_ROUND) + " €." & vbNewLine
            iCount += 1

            uOut.dBasePrice += dPrice
            uOut.dPrice += dFPrice
            uOut.dWeight += dWeight
        End If

        ' Only dPrice is rounded to tenths, with halves going up (61.25 becomes 61.3). dBasePrice
        ' and dWeight stay unrounded.
        uOut.dPrice = Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc + iCount.ToString + ") " + _
        "Округление до десятых." + vbNewLine

        uOut.sDesc = uOut.sDesc + CALC_LINE
        uOut.sDesc = uOut.sDesc + CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO

        uOut.sBaseName = uOut.sBaseCode
        ' A "GAFZ0" code appears only when a grille was chosen, so it selects the kit name.
        If Microsoft.VisualBasic.Left(uOut.sCode, 5) = "GAFZ0" Then
            uOut.sName = "Комплект из Z-образной рамки и решетки Rendario"
        Else
            uOut.sName = Info.sFullName
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function

    ''' <summary>
    ''' Maps each grille to the frame it normally comes with. An unknown grille returns L_NO, which
    ''' matches no frame name, so Make_Code takes its non-standard branch and appends the frame.
    ''' </summary>
    Public Overrides Function StandartFrameForGrille(ByRef sGrille As String) As String
        Select Case sGrille
            Case "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
            "RNA", "DNA", "SNA", "RSS", "PNC", "ANA"
                Return "FNA"
            Case "RBL", "DBL", "SBL", "SDB"
                Return "FBL"
            Case "DNC", "SNC"
                Return "FNC"
            Case "RBR", "SBR", "DBR"
                Return "FBR"
            Case "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RDB", "DDB"
                Return "FDB"
            Case Else
                Return L_NO
        End Select
    End Function
End Class
