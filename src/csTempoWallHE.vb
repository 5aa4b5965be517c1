' Prices a heat exchanger for the same radiator family. Initialize records six types with their
' heights and lengths, and Make_Code and Make_Search_Code build the full and the lookup article
' codes. Calculate_All writes a readable description into uOut and copies values from the database
' record found by the search code. It then calls Calculate_NS, whose False ends the calculation,
' rounds the price and names the product. Unlike the casing class, no length check happens here:
' any length goes straight into the codes, and an unknown size fails only at the database lookup.
Imports System.Math

Public Class csTempoWallHE
    Inherits csRendario

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Types 10, 15 and 20 get heights 20 to 90, and types 11, 16 and 21 get 30 to 90, so height 20
    ''' exists only for the first three; 80 is missing in both sets.
    ''' </summary>
    Public Overrides Sub Initialize()
        Dim i As Integer

        Me.Info = New PRODUCT_DESC
        Me.LotusInfo = New LOTUS_DESC

        Me.Info.sName = "Tempo Wall Heat Exchanger"
        ' Starts with a space because Calculate_All appends it directly after the product noun it
        ' chooses.
        Me.Info.sFullName = " для Rendario Tempo Wall"
        ' The prefix already ends with a dot, so codes continue directly with the formatted
        ' height.
        Me.Info.sPrefix = "HTEW0."

        ' Enables the NS option, which Make_Code marks with /NS and Calculate_All reflects in the
        ' description and the name.
        Me.Info.bPossibleNS = True

        ReDim Me.Info.uDimensionType(5)

        Me.Info.uDimensionType(0).sType = "10"
        Me.Info.uDimensionType(1).sType = "15"
        Me.Info.uDimensionType(2).sType = "20"
        Me.Info.uDimensionType(3).sType = "11"
        Me.Info.uDimensionType(4).sType = "16"
        Me.Info.uDimensionType(5).sType = "21"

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
                ' Same 18 lengths as the casing, 40 to 120 by 10 and then up to 300 by 20; no
                ' version list is set for this product.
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
            Next
        Next t

        For t As Integer = 3 To 5
            ' An upper bound of 5 gives these three types six heights, one fewer than the first
            ' three.
            ReDim Me.Info.uDimensionType(t).uHeight(5)

            Me.Info.uDimensionType(t).uHeight(0).iHeight = 30
            Me.Info.uDimensionType(t).uHeight(1).iHeight = 40
            Me.Info.uDimensionType(t).uHeight(2).iHeight = 50
            Me.Info.uDimensionType(t).uHeight(3).iHeight = 60
            Me.Info.uDimensionType(t).uHeight(4).iHeight = 70
            Me.Info.uDimensionType(t).uHeight(5).iHeight = 90
            For i = 0 To UBound(Me.Info.uDimensionType(t).uHeight)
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
            Next
        Next t


        Me.LotusInfo.sGroup = RENDARIO_TEMPO_GROUP
        Me.LotusInfo.sDiscount = RENDARIO_TEMPO_DISCOUNT_GROUP
    End Sub

    ''' <summary>
    ''' Article code: prefix, formatted height, formatted length, the full type string, then /NS
    ''' when bNS is set; the type is not shortened because each entry holds a single type.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Me.Info.sPrefix

        sCode = sCode & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)

        sCode = sCode & uIn.sType
        If uIn.bNS = True Then
            sCode = sCode & "/NS"
        End If

        Make_Code = sCode
    End Function

    ''' <summary>
    ''' Drops only the /NS suffix, so the NS and plain variants of one size share the same database
    ''' record.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Me.Info.sPrefix

        sCode = sCode & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)

        sCode = sCode & uIn.sType

        Make_Search_Code = sCode
    End Function

    ''' <summary>
    ''' Returns False when no record exists for the search code or Calculate_NS reports failure; in
    ''' both cases uOut keeps the code and the description written so far.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Me.Info.sName & vbNewLine

        If uIn.bNS = False Then
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & vbNewLine
        Else
            uOut.sDesc = uOut.sDesc & "Тип: " & uIn.sType & ", проходной" & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & "Высота: " & uIn.iHeight & vbNewLine
        ' The requested length is used as is, with no standard-length check or substitution as in
        ' the casing.
        uOut.sDesc = uOut.sDesc & "Длина: " & uIn.iLength & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)

        Dim uDBF As modDBs.DBFields

        uDBF = modDBs.FindAccessDBCode(uOut.sBaseCode)

        ' A record without a name counts as not found, and the calculation ends with False.
        If uDBF.sName = Nothing Then
            Return False
        End If

        uOut.sBaseName = uDBF.sName
        uOut.dBasePrice = uDBF.dPrice
        ' The price starts from the record's full price; Calculate_NS receives uOut with this
        ' price already set and runs before rounding, so rounding applies to whatever dPrice holds
        ' after that call.
        uOut.dPrice = uDBF.dFullPrice
        uOut.dBasePower = uDBF.dPower
        uOut.dNValue = uDBF.dNValue
        uOut.dWeight = uDBF.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uDBF.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        ' t is the step number printed in the description; it is handed to Calculate_NS, and the
        ' rounding line prints the value t holds after that call.
        Dim t As Integer = 2

        If Calculate_NS(uIn, uOut, t) = False Then
            Return False
        End If

        ' Same one-decimal rounding with midpoints away from zero as the casing, so 10.75 becomes
        ' 10.8.
        uOut.dPrice = Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & t.ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The noun chosen here is joined to sFullName, whose leading space separates the two
        ' words.
        If uIn.bNS = False Then
            uOut.sName = "Теплообменник" & Me.Info.sFullName
        Else
            uOut.sName = "Проходной теплообменник" & Me.Info.sFullName
        End If

        uOut.sGroup = Me.LotusInfo.sGroup
        uOut.sDiscount = Me.LotusInfo.sDiscount

        Return True
    End Function
End Class
