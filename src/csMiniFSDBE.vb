' Describes one radiator model for the shared csRendario machinery and prices a chosen
' configuration. Initialize fills Info with the model's types, height, lengths, head versions and
' connections, and fills LotusInfo with its group and discount labels. It must run before the
' other methods, which all read Info. Calculate_All builds a display code with Make_Code and a
' lookup code with Make_Search_Code, then fetches the base record by the lookup code. It then
' applies the 20-30 percent step and an optional thermostat head part, rounds the price and writes
' a numbered description into uOut.
Imports System
Imports Microsoft.VisualBasic

Public Class csMiniFSDBE
    Inherits csRendario
    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub Initialize()
        ' This function contains the product information.
        ' Clear all values.
        Info = New PRODUCT_DESC
        ' Fresh structures are assigned so that values left from an earlier call cannot remain in
        ' this model's tables.
        LotusInfo = New LOTUS_DESC
        ' Init product values inside of product information structure.
        '---
        Info.sName = "Mini Free-standing DBE"
        Info.sFullName = "Радиатор Rendario Mini Free-standing DBE"
        Info.sPrefix = "MINF"
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' Only these colors count as standard. The match decides the 0/1 flag digit after the
        ' prefix in both codes, and the standard/non-standard wording in the description.
        Info.sStandartColors = New String() {"001", "133"}
        '---
        ReDim Info.uDimensionType(1)
        ' Product has D11 and D16 dimensions.
        '---
        Info.uDimensionType(0).sType = "11"
        Info.uDimensionType(1).sType = "16"
        ' All dimensions has the same heights and lengths.
        '---
        Dim i As Integer
        ' Both types get the same single height, 28, with six lengths and seven versions. Element
        ' 0 of sVersion is the no-head entry that Calculate_All compares against.
        For i = 0 To 1
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 28
            With Info.uDimensionType(i).uHeight(0)
                .iLength = New Integer() {81, 101, 121, 141, 181, 241}
                .sVersion = New String() {"W/O TVR", "DC", "DW", "DS", "JA", "JC", "RM"}
            End With
        Next
        ' A single connection set, tied to height 28, lists every allowed connection code.
        Info.sConnection = New ConnectionsAndHeight(0) {}
        Info.sConnection(0).iHeight = 28
        Info.sConnection(0).sConnection = New String() {"110", "112", "114", "115", "116", "118", "212", "214", "219", "216", "217", "218", "314", "316", "326", "318", "502", "504"}
        '
        ' Lotus 1-2-3 Roolz variables.
        '---
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = LotusInfo.sGroup
    End Sub ' Initialize
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' This function makes a code and returns it as a string.
        Dim sNewCode As String = Info.sPrefix
        ' A standard color gives flag 0 and any other color gives 1. Example: color 001, type 11,
        ' version DC and connection 110 yield MINF0.<height><length>11.001/DC/DBE/110, where
        ' height and length are formatted with RENDARIO_000.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sNewCode &= "0"
        Else
            sNewCode &= "1"
        End If
        sNewCode &= "." & Format(uIn.iHeight, RENDARIO_000)
        sNewCode &= Format(uIn.iLength, RENDARIO_000)
        sNewCode &= uIn.sType
        sNewCode &= "." & uIn.sColor & "/"
        ' Only the six head versions add a segment. Any other version, including W/O TVR, leaves
        ' it out.
        Select Case uIn.sVersion
            Case "DC", "DW", "DS", "JA", "JC", "RM"
                sNewCode &= uIn.sVersion & "/"
        End Select
        sNewCode &= "DBE/" & uIn.sConnection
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
        ' The lookup code drops the color name, version and connection and always ends in /DS/DBE.
        ' Every variant with the same flag, height, length and type therefore shares one base
        ' record.
        sNewCode &= uIn.sType & "/DS/DBE"
        Return sNewCode
    End Function ' Make_Search_Code
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' Both codes are built first so that the display code can head the description.
        uOut.sBaseCode = Make_Search_Code(uIn)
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
        '----------
        ' Lotus 1-2-3 Roolz variables.
        '---
        If uIn.sVersion <> Info.uDimensionType(0).uHeight(0).sVersion(0) Then
            uOut.sDesc &= "Тип предустановленной термоголовки: " & uIn.sVersion & vbCrLf
        Else
            uOut.sDesc &= "Предустановленная термоголовка: отсутствует" & vbCrLf
        End If
        uOut.sDesc &= "Тип концовки: " & uIn.sConnection & vbCrLf
        uOut.sDesc &= CALC_METHOD
        '---
        Dim uLocalBase As DBFields = FindAccessDBCode(uOut.sBaseCode)
        ' A name that is Nothing or empty means no base record was found. The function then
        ' returns False with uOut only partly filled.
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
        ' The source price shown is the base record's full price, before any surcharge.
        uOut.sDesc &= CALC_SOURCE_PRICE & Format(uLocalBase.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
        '---
        Dim iIndex As Integer = 2
        ' 20-30 percent Surcharge.
        If Calculate_20x_30x(uIn, uOut, iIndex) = False Then
            Return False
        End If
        ' Checking for a value of the preinstalled thermostat head.
        Dim sCode As String
        ' Each head version maps to a part code that is looked up in the same price source.
        ' Unlisted versions give Nothing, and VB treats an empty string the same way, so the
        ' add-on is skipped.
        Select Case uIn.sVersion
            Case "DC"
                sCode = "50900.1111"
            Case "DW"
                sCode = "50900.1110"
            Case "DS"
                sCode = "50900.1115"
            Case "JA"
                sCode = "50900.1104"
            Case "JC"
                sCode = "50900.1119"
            Case "RM"
                sCode = "50900.1106"
            Case Else
                sCode = Nothing
        End Select
        If sCode <> Nothing Then
            uLocalBase = FindAccessDBCode(sCode)
            ' A missing part record fails the calculation even though the base prices have already
            ' been written into uOut.
            If uLocalBase.sName = Nothing Then
                Return False
            Else
                ' Addign thermostat head price to total price.
                uOut.dBasePrice += uLocalBase.dPrice
                uOut.dPrice += uLocalBase.dFullPrice
                uOut.dWeight += uLocalBase.dWeight
            End If
            ' The head line takes the current step number, which then advances so that the
            ' rounding line gets the next one.
            uOut.sDesc &= iIndex.ToString & ") Доплата за термостатическую головку: " & Format(uLocalBase.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf
            iIndex += 1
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
End Class ' csMiniFSDBE
