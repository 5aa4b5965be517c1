' Describes a radiator model that comes in five named colors, and prices a chosen configuration.
' Initialize fills Info with three heights, six types, three lengths and one shared connection
' list per height, plus the LotusInfo labels. It must run before the other methods, which read
' Info. Calculate_All writes a description, looks up the base record through Make_Search_Code,
' adds a valve surcharge when the connection is not plain L or R, then rounds the price and fills
' uOut.
Imports System
Imports Microsoft.VisualBasic

Public Class csPlayDBE
    Inherits csRendario
    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub Initialize()
        ' This function contains the product information.
        ' Clear all values.
        Info = New PRODUCT_DESC
        ' Both structures are replaced so that no array from a previous initialization survives.
        LotusInfo = New LOTUS_DESC
        ' Init product values inside of product information structure.
        '---
        Info.sName = "Play DBE"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        Info.sPrefix = "PLAW"
        ' The suffix closes both the display code and the lookup code.
        Info.sSuffix = "/DBE"
        '---
        Info.sColor = New String() {"White", "Black", "Boy", "Girl", "Piano"}
        ' Only White is standard, so any other color sets flag 1 in both codes.
        Info.sStandartColors = New String() {"White"}
        '---
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 35
        Info.sConnection(1).iHeight = 50
        Info.sConnection(2).iHeight = 65
        '---
        Dim i As Integer
        ' Every height (35, 50 and 65) offers the same sixteen connections: plain L and R plus
        ' fourteen valve variants.
        For i = 0 To 2
            With Info.sConnection(i)
                .sConnection = New String() {"L", "R", _
                "FL/TPB", "FR/TPB", "WL/TPB", "WR/TPB", _
                "FL/TPS", "FR/TPS", "WL/TPS", "WR/TPS", _
                "FL/TPO", "FR/TPO", "WL/TPO", "WR/TPO", _
                "WL/TIB", "WR/TIB"}
            End With
        Next
        '---
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "11"
        Info.uDimensionType(2).sType = "15"
        Info.uDimensionType(3).sType = "16"
        Info.uDimensionType(4).sType = "20"
        Info.uDimensionType(5).sType = "21"
        '---
        Dim j As Integer
        ' Each of the six types gets heights 35, 50 and 65, and every height gets lengths 80, 100
        ' and 120, giving 54 size combinations.
        For j = 0 To 5
            ReDim Info.uDimensionType(j).uHeight(2)
            Info.uDimensionType(j).uHeight(0).iHeight = 35
            Info.uDimensionType(j).uHeight(1).iHeight = 50
            Info.uDimensionType(j).uHeight(2).iHeight = 65
            '---
            For i = 0 To 2
                ReDim Info.uDimensionType(j).uHeight(i).iLength(2)
                Info.uDimensionType(j).uHeight(i).iLength(0) = 80
                Info.uDimensionType(j).uHeight(i).iLength(1) = 100
                Info.uDimensionType(j).uHeight(i).iLength(2) = 120
            Next
        Next
        '
        ' Lotus 1-2-3 Roolz variables.
        '---
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = LotusInfo.sGroup
    End Sub ' Initialize
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' This function makes a code and returns it as a string.
        Dim sNewCode As String = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sNewCode &= "0"
        Else
            sNewCode &= "1"
        End If
        sNewCode &= "." & Format(uIn.iHeight, RENDARIO_000)
        sNewCode &= Format(uIn.iLength, RENDARIO_000)
        sNewCode &= uIn.sType
        ' Each known color adds a three-letter tag. An unknown color adds nothing, so the code
        ' goes straight to the connection. Example: White, type 10 and connection L give
        ' PLAW0.<height><length>10.WHI/L/DBE.
        Select Case uIn.sColor
            Case "White"
                sNewCode &= ".WHI"
            Case "Black"
                sNewCode &= ".BLA"
            Case "Boy"
                sNewCode &= ".BOY"
            Case "Girl"
                sNewCode &= ".GIR"
            Case "Piano"
                sNewCode &= ".PIA"
        End Select
        sNewCode &= "/" & uIn.sConnection
        sNewCode &= Info.sSuffix
        Return sNewCode
    End Function ' Make_Code
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' This function makes a code and returns it as a string.
        Dim sNewCode As String = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sNewCode &= "0"
        Else
            sNewCode &= "1"
        End If
        sNewCode &= "." & Format(uIn.iHeight, RENDARIO_000)
        sNewCode &= Format(uIn.iLength, RENDARIO_000)
        sNewCode &= uIn.sType
        ' The lookup code keeps only the flag, sizes and type, e.g. PLAW0.<height><length>10/DBE.
        ' All connections and all colors with the same flag therefore share one base record.
        sNewCode &= Info.sSuffix
        Return sNewCode
    End Function ' Make_Search_Code
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sCode = Make_Code(uIn)
        '---
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc &= "Высота прибора: " & uIn.iHeight & vbCrLf
        uOut.sDesc &= "Длина прибора: " & uIn.iLength & vbCrLf
        uOut.sDesc &= "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc &= "стандартный"
        Else
            uOut.sDesc &= "нестандартный"
        End If
        uOut.sDesc &= vbCrLf
        uOut.sDesc &= "Подключение: " & uIn.sConnection
        ' Only L and R are described as standard. Every other connection is called non-standard
        ' with a thermostat regulator, matching the surcharge test below.
        Select Case uIn.sConnection
            Case "L", "R"
                uOut.sDesc &= ", стандартное"
            Case Else
                uOut.sDesc &= ", нестандартное, c терморегулятором"
        End Select
        uOut.sDesc &= vbCrLf
        '----------
        ' Lotus 1-2-3 Roolz variables.
        '---
        uOut.sDesc &= CALC_METHOD
        '---
        uOut.sBaseCode = Make_Search_Code(uIn)
        Dim uLocalBase As DBFields = FindAccessDBCode(uOut.sBaseCode)
        ' A name that is Nothing or empty means no record was found. Returning False leaves uOut
        ' partly filled.
        If uLocalBase.sName = Nothing Then
            Return False
        Else
            uOut.sBaseName = uLocalBase.sName
            uOut.dBasePrice = uLocalBase.dPrice
            uOut.dPrice = uLocalBase.dFullPrice
            uOut.dBasePower = uLocalBase.dPower
            uOut.dNValue = uLocalBase.dNValue
            uOut.dWeight = uLocalBase.dWeight
        End If
        ' The source price is the base record's full price, before the valve surcharge.
        uOut.sDesc &= CALC_SOURCE_PRICE & Format(uLocalBase.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        '---
        Dim iIndex As Integer = 2
        ' Surcharge for connections with a thermostatic valve.
        If uIn.sConnection <> "L" AndAlso uIn.sConnection <> "R" AndAlso Calculate_Surcharge("JHL.PLAY_VALVES", uOut, iIndex) = False Then
            Return False
        End If
        '---
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= iIndex.ToString & ") Округление до десятых." & vbCrLf
        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO
        '--- Lotus 1-2-3 Roolz variables.
        uOut.sName = Info.sFullName
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        Return True
    End Function ' Calculate_All
End Class ' csPlayDBE
