' Prices a radiator casing. Initialize fills the catalogue of types, heights, lengths, versions
' and the single colour. Make_Code builds the full article code, and Make_Search_Code builds the
' shorter code used to find the casing in the database. Calculate_All ties them together: it
' writes a readable description into uOut and, only while the search code is built, replaces a
' non-standard length with the one returned by Find_Max_Closer_Length. It then copies name,
' prices, power, weight and related values from the matching database record and rounds the price.
' The codes and Calculate_All read Info and LotusInfo, which Initialize sets.
Imports System.Math

Public Class csTempoWallCasing
    Inherits csRendario

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Builds the catalogue the base class reads from Info: three type pairs, each with seven
    ''' heights from 20 to 90 (80 is not listed), and for every height eighteen lengths and the
    ''' versions Base, OP and CL.
    ''' </summary>
    Public Overrides Sub Initialize()

        Dim i As Integer

        Me.Info = New PRODUCT_DESC
        Me.LotusInfo = New LOTUS_DESC

        Me.Info.sName = "Tempo Wall Casing"
        Me.Info.sFullName = "Кожух для радиатора Rendario Tempo Wall"
        Me.Info.sPrefix = "CTEW"
        Me.Info.bPossibleDifferentLength = False
        Me.Info.bVersion = True

        ' Only colour 101 exists; the standard colour list is assigned the same array, so both
        ' fields refer to one array object.
        ReDim Me.Info.sColor(0)
        Me.Info.sColor(0) = "101"

        Me.Info.sStandartColors = Me.Info.sColor

        ' Types are stored as pairs such as 10/11; Make_Code keeps only the first two characters
        ' of the chosen pair.
        ReDim Me.Info.uDimensionType(2)

        Me.Info.uDimensionType(0).sType = "10/11"
        Me.Info.uDimensionType(1).sType = "15/16"
        Me.Info.uDimensionType(2).sType = "20/21"

        For t As Integer = 0 To 2
            ReDim Me.Info.uDimensionType(t).uHeight(6)

            Me.Info.uDimensionType(t).uHeight(0).iHeight = 20
            Me.Info.uDimensionType(t).uHeight(1).iHeight = 30
            Me.Info.uDimensionType(t).uHeight(2).iHeight = 40
            Me.Info.uDimensionType(t).uHeight(3).iHeight = 50
            Me.Info.uDimensionType(t).uHeight(4).iHeight = 60
            Me.Info.uDimensionType(t).uHeight(5).iHeight = 70
            Me.Info.uDimensionType(t).uHeight(6).iHeight = 90
            For i = 0 To UBound(Me.Info.uDimensionType(t).uHeight)
                ' Lengths rise by 10 from 40 to 120 and then by 20 up to 300, 18 entries in all;
                ' Calculate_All accepts other lengths only inside this 40 to 300 span.
                ReDim Me.Info.uDimensionType(t).uHeight(i).iLength(17)

                Me.Info.uDimensionType(t).uHeight(i).iLength(0) = 40
                Me.Info.uDimensionType(t).uHeight(i).iLength(1) = 50
                Me.Info.uDimensionType(t).uHeight(i).iLength(2) = 60
                Me.Info.uDimensionType(t).uHeight(i).iLength(3) = 70
                Me.Info.uDimensionType(t).uHeight(i).iLength(4) = 80
                Me.Info.uDimensionType(t).uHeight(i).iLength(5) = 90
                Me.Info.uDimensionType(t).uHeight(i).iLength(6) = 100
                Me.Info.uDimensionType(t).uHeight(i).iLength(7) = 110
                Me.Info.uDimensionType(t).uHeight(i).iLength(8) = 120
                Me.Info.uDimensionType(t).uHeight(i).iLength(9) = 140
                Me.Info.uDimensionType(t).uHeight(i).iLength(10) = 160
                Me.Info.uDimensionType(t).uHeight(i).iLength(11) = 180
                Me.Info.uDimensionType(t).uHeight(i).iLength(12) = 200
                Me.Info.uDimensionType(t).uHeight(i).iLength(13) = 220
                Me.Info.uDimensionType(t).uHeight(i).iLength(14) = 240
                Me.Info.uDimensionType(t).uHeight(i).iLength(15) = 260
                Me.Info.uDimensionType(t).uHeight(i).iLength(16) = 280
                Me.Info.uDimensionType(t).uHeight(i).iLength(17) = 300

                ' Each height gets its own new version array; Make_Code adds a suffix only for OP
                ' and CL, so Base leaves the code without one.
                Me.Info.uDimensionType(t).uHeight(i).sVersion = New String() {"Base", "OP", "CL"}
            Next
        Next t

        Me.LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        Me.LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' Article code: prefix, a 0 and a dot, the formatted height directly followed by the formatted
    ''' length, the first two characters of the type, a dot and the colour, then /OP or /CL. For
    ''' type 15/16, colour 101 and version CL the code ends in 15.101/CL.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Me.Info.sPrefix & "0"
        sCode = sCode & "." & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)

        sCode = sCode & Left$(uIn.sType, 2)
        sCode = sCode & "." & uIn.sColor

        Select Case uIn.sVersion
            Case "OP", "CL"
                sCode = sCode & "/" & uIn.sVersion
        End Select

        Make_Code = sCode
    End Function

    ''' <summary>
    ''' Same start as Make_Code but without colour and version, so every colour and version of one
    ''' size resolves to a single database record.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Me.Info.sPrefix & "0"
        sCode = sCode & "." & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)

        sCode = sCode & Left$(uIn.sType, 2)

        Make_Search_Code = sCode
    End Function

    ''' <summary>
    ''' Returns False when a non-standard length lies outside 40 to 300 or the database has no
    ''' record for the search code; uOut may already hold the code and part of the description at
    ''' that point.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLength As Boolean
        Dim iSourceLength As Integer
        Dim iShorterLength As Integer

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Me.Info.sName & vbNewLine

        Select Case uIn.sVersion
            Case "OP"
                uOut.sDesc = uOut.sDesc & "Исполнение: с держателем механического калориметра (OP)" & vbNewLine
            Case "CL"
                uOut.sDesc = uOut.sDesc & "Исполнение: закрытое, без боковых отверстий (CL)" & vbNewLine
            Case Else
                uOut.sDesc = uOut.sDesc & "Исполнение: базовое" & vbNewLine
        End Select

        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbNewLine

        'Provjeri valjanosti duljine
        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' The requested length is saved because uIn.iLength is overwritten with the substitute
        ' length before the search code is built and restored afterwards.
        iSourceLength = uIn.iLength

        ' iShorterLength is assigned only on this branch; for a standard length it keeps its
        ' default and is never read.
        If bStandartLength = False Then
            If iSourceLength >= 40 AndAlso iSourceLength <= 300 Then
                ' For example, a requested 130 is not in the list but lies within range, so the
                ' length returned here is what the description reports and what the search code
                ' uses.
                iShorterLength = Find_Max_Closer_Length(uIn.iHeight, iSourceLength)
            Else
                Return False
            End If
        End If

        'boje nema
        If bStandartLength = False Then
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbNewLine
            uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений: " & iShorterLength & vbNewLine
            ' The search code built below has to name a catalogue size, so the substitute length
            ' goes into uIn only for that call.
            uIn.iLength = iShorterLength
        Else
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", стандартная" & vbNewLine
        End If

        ' Colour is always written as 101, whatever uIn.sColor holds, matching the single
        ' catalogue colour.
        uOut.sDesc = uOut.sDesc & "Цвет: 101, стандартный" & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        ' Restores the requested length so any later use of uIn sees what was asked for rather
        ' than the substitute.
        uIn.iLength = iSourceLength

        Dim uDBF As modDBs.DBFields

        uDBF = modDBs.FindAccessDBCode(uOut.sBaseCode)

        ' A record without a name is treated as not found, and the calculation ends with False.
        If uDBF.sName = Nothing Then
            Return False
        End If

        uOut.sBaseName = uDBF.sName
        uOut.dBasePrice = uDBF.dPrice
        ' dPrice starts from the record's full price, not its base price; only the full price is
        ' shown and rounded below.
        uOut.dPrice = uDBF.dFullPrice
        uOut.dBasePower = uDBF.dPower
        uOut.dNValue = uDBF.dNValue
        uOut.dWeight = uDBF.dWeight

        ' The surcharge note is added only when a substitute length was used, and it comes before
        ' the price steps.
        If bStandartLength = False Then
            uOut.sDesc = uOut.sDesc & vbNewLine & "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." & vbNewLine & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uDBF.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine
        Dim t As Integer = 2
        ' Rounds to one decimal with midpoints away from zero, so 7.25 becomes 7.3 rather than
        ' 7.2; this step is labelled 2 in the description.
        uOut.dPrice = Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & t.ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The non-standard flag is also carried into the product name given to the user.
        If bStandartLength = True Then
            uOut.sName = Me.Info.sFullName
        Else
            uOut.sName = Me.Info.sFullName & " (нестандартный)"
        End If

        uOut.sGroup = Me.LotusInfo.sGroup
        uOut.sDiscount = Me.LotusInfo.sDiscount

        Calculate_All = True
    End Function

End Class
