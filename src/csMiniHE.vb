' Three catalogue product classes share one pattern on top of csRendario: Initialize fills the
' inherited Info and LotusInfo structures with the allowed types, heights, lengths, versions and
' colours, and the other methods read them back. Make_Code builds the article code from a
' requested IN_PRODUCT_DESC. Calculate_All builds that code, writes a step-by-step description,
' and looks up a database row by a search code; if no row is found it returns False. On success it
' copies the row's figures, rounds the price to tenths, and sets the name, group and discount.
' Initialize must run first, because the code builders read Info.sPrefix and Info.sStandartColors.
Option Explicit On
Option Strict On

' *** Mini-Heat Exchanger
Public Class csMiniHE

    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Mini Heat Exchanger"
        Info.sFullName = " для Rendario Mini"
        Info.sPrefix = "500"

        ' ReDim with upper bound 10 gives 11 type entries, and each entry is filled at the index
        ' shown.
        ReDim Info.uDimensionType(10)
        Info.uDimensionType(0).sType = "09"
        Info.uDimensionType(1).sType = "14"
        Info.uDimensionType(2).sType = "19"
        Info.uDimensionType(3).sType = "05"
        Info.uDimensionType(4).sType = "10"
        Info.uDimensionType(5).sType = "15"
        Info.uDimensionType(6).sType = "20"
        Info.uDimensionType(7).sType = "06"
        Info.uDimensionType(8).sType = "11"
        Info.uDimensionType(9).sType = "16"
        Info.uDimensionType(10).sType = "21"

        Dim j As Integer
        ' Every type gets a single height row with iHeight 0, so these products are catalogued by
        ' type and length only.
        For j = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(j).uHeight(0)
            Info.uDimensionType(j).uHeight(0).iHeight = 0
            ' Upper bound 15 holds the 16 lengths from 60 to 300, with a step of 10 up to 120 and
            ' a step of 20 after that.
            ReDim Info.uDimensionType(j).uHeight(0).iLength(15)
            Info.uDimensionType(j).uHeight(0).iLength(0) = 60
            Info.uDimensionType(j).uHeight(0).iLength(1) = 70
            Info.uDimensionType(j).uHeight(0).iLength(2) = 80
            Info.uDimensionType(j).uHeight(0).iLength(3) = 90
            Info.uDimensionType(j).uHeight(0).iLength(4) = 100
            Info.uDimensionType(j).uHeight(0).iLength(5) = 110
            Info.uDimensionType(j).uHeight(0).iLength(6) = 120
            Info.uDimensionType(j).uHeight(0).iLength(7) = 140
            Info.uDimensionType(j).uHeight(0).iLength(8) = 160
            Info.uDimensionType(j).uHeight(0).iLength(9) = 180
            Info.uDimensionType(j).uHeight(0).iLength(10) = 200
            Info.uDimensionType(j).uHeight(0).iLength(11) = 220
            Info.uDimensionType(j).uHeight(0).iLength(12) = 240
            Info.uDimensionType(j).uHeight(0).iLength(13) = 260
            Info.uDimensionType(j).uHeight(0).iLength(14) = 280
            Info.uDimensionType(j).uHeight(0).iLength(15) = 300
        Next j

        ' Group and discount are copied unchanged into every successful Calculate_All result.
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' The code is the prefix, then "40." or "30.", then the formatted height and length, then the
    ''' type and "/BS9". For example, type "09" gives "500" + "40." + height + length + "09/BS9".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String
        sCode = Info.sPrefix
        Select Case uIn.sType
            ' Types "09", "14" and "19" are the ones Calculate_All labels as pass-through, and
            ' only these take "40.".
            Case "09", "14", "19"
                sCode &= "40."
            Case Else
                sCode &= "30."
        End Select
        sCode &= Format(uIn.iHeight, RENDARIO_000)
        sCode &= Format(uIn.iLength, RENDARIO_000)
        sCode &= uIn.sType & "/BS9"

        Make_Code = sCode

    End Function

    ''' <summary>
    ''' This builds exactly the same string as Make_Code, so the database lookup in Calculate_All
    ''' uses the same key as the displayed code.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String
        sCode = Info.sPrefix
        Select Case uIn.sType
            Case "09", "14", "19"
                sCode &= "40."
            Case Else
                sCode &= "30."
        End Select
        sCode &= Format(uIn.iHeight, RENDARIO_000)
        sCode &= Format(uIn.iLength, RENDARIO_000)
        sCode &= uIn.sType & "/BS9"

        Make_Search_Code = sCode

    End Function

    ''' <summary>
    ''' Fills uOut in order: code, description header, database lookup, copied figures, rounding,
    ''' then name and group. An early False leaves the fields already written (sCode, sDesc,
    ''' sBaseCode) in uOut.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        Select Case uIn.sType
            Case "09", "14", "19"
                uOut.sDesc &= "Тип: " & uIn.sType & ", проходной" & vbCrLf
            Case Else
                uOut.sDesc &= "Тип: " & uIn.sType & vbCrLf
        End Select
        uOut.sDesc &= "Высота: " & uIn.iHeight & vbCrLf
        uOut.sDesc &= "Длина: " & uIn.iLength & vbCrLf

        uOut.sDesc &= CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        Dim db As DBFields
        db = FindAccessDBCode(uOut.sBaseCode)

        ' A missing row shows up as a Nothing or empty sName, because VB string comparison treats
        ' both as equal to Nothing. Pricing stops here.
        If db.sName = Nothing Then Return False

        uOut.sBaseName = db.sName
        uOut.dBasePrice = db.dPrice
        ' The working price starts from the row's full price, and the base price is kept
        ' separately in dBasePrice.
        uOut.dPrice = db.dFullPrice
        uOut.dBasePower = db.dPower
        uOut.dNValue = db.dNValue
        uOut.dWeight = db.dWeight

        uOut.sDesc &= CALC_SOURCE_PRICE & Format(db.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        Dim j As Integer

        ' j only numbers the rounding line in the description, as step 2.
        j = 2
        ' Rounds to one decimal with midpoints going away from zero: 10.25 becomes 10.3, 10.24
        ' becomes 10.2.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= j.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' The pass-through types get a distinct product name, and the full name suffix is appended
        ' in both branches.
        Select Case uIn.sType
            Case "09", "14", "19"
                uOut.sName = "Проходной теплообменник" & Info.sFullName
            Case Else
                uOut.sName = "Теплообменник" & Info.sFullName
        End Select
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class


' *** Others Heat Exchanger
Public Class csOthersHE

    Inherits csRendario

    ''' <summary>
    ''' Same flow as the mini product, but this product has versions (bVersion is True). The type
    ''' strings themselves carry a "/NS" suffix for the pass-through variants.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Heat Exchanger"
        Info.sFullName = " для радиаторов Rendario"
        Info.sPrefix = "500"
        Info.bVersion = True

        ' Upper bound 15 gives 16 types. Indexes 0 to 3 are the "/NS" pass-through types and 4 to
        ' 15 are plain two-digit types.
        ReDim Info.uDimensionType(15)
        Info.uDimensionType(0).sType = "04/NS"
        Info.uDimensionType(1).sType = "09/NS"
        Info.uDimensionType(2).sType = "14/NS"
        Info.uDimensionType(3).sType = "19/NS"
        Info.uDimensionType(4).sType = "05"
        Info.uDimensionType(5).sType = "06"
        Info.uDimensionType(6).sType = "07"
        Info.uDimensionType(7).sType = "08"
        Info.uDimensionType(8).sType = "09"
        Info.uDimensionType(9).sType = "10"
        Info.uDimensionType(10).sType = "11"
        Info.uDimensionType(11).sType = "14"
        Info.uDimensionType(12).sType = "15"
        Info.uDimensionType(13).sType = "16"
        Info.uDimensionType(14).sType = "20"
        Info.uDimensionType(15).sType = "21"

        Dim j As Integer

        ' The pass-through types get 16 lengths from 60 to 300 and only the "Base" version.
        For j = 0 To 3
            ReDim Info.uDimensionType(j).uHeight(0)
            Info.uDimensionType(j).uHeight(0).iHeight = 0
            With Info.uDimensionType(j).uHeight(0)
                ' Because Dim with an initializer runs on each pass, every type gets its own new
                ' array rather than one shared instance.
                Dim a() As Integer = {60, 70, 80, 90, 100, 110, 120, 140, 160, 180, 200, 220, 240, 260, 280, 300}
                .iLength = a
                Dim b() As String = {"Base"}
                .sVersion = b
            End With
        Next j

        ' The 12 plain types offer versions Base, BS9 and BS10 and the longer length list.
        For j = 4 To 15
            ReDim Info.uDimensionType(j).uHeight(0)
            Info.uDimensionType(j).uHeight(0).iHeight = 0
            With Info.uDimensionType(j).uHeight(0)
                Dim a() As String = {"Base", "BS9", "BS10"}
                .sVersion = a
                ' Upper bound 26 holds 27 lengths, from 40 to 480.
                ReDim .iLength(26)
                .iLength(0) = 40
                .iLength(1) = 50
                .iLength(2) = 60
                .iLength(3) = 70
                .iLength(4) = 80
                .iLength(5) = 90
                .iLength(6) = 100
                .iLength(7) = 110
                .iLength(8) = 120
                .iLength(9) = 140
                .iLength(10) = 160
                .iLength(11) = 180
                .iLength(12) = 200
                .iLength(13) = 220
                .iLength(14) = 240
                .iLength(15) = 260
                .iLength(16) = 280
                .iLength(17) = 300
                .iLength(18) = 320
                .iLength(19) = 340
                .iLength(20) = 360
                .iLength(21) = 380
                .iLength(22) = 400
                .iLength(23) = 420
                .iLength(24) = 440
                .iLength(25) = 460
                .iLength(26) = 480
            End With
        Next j

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Example: type "14/NS" gives "500" + "40." + height + length + "14" + "/BS9". Type "05" with
    ''' version "BS10" gives "500" + "30." + height + length + "05/BS10".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String
        sCode = Info.sPrefix
        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                sCode &= "40."
            Case Else
                sCode &= "30."
        End Select
        sCode &= Format(uIn.iHeight, RENDARIO_000)
        sCode &= Format(uIn.iLength, RENDARIO_000)
        ' Only the first two characters are taken, so the "/NS" marker never appears in the code.
        sCode &= Left$(uIn.sType, 2)

        Select Case uIn.sType
            ' These three pass-through types always get "/BS9" whatever sVersion holds. "04/NS" is
            ' not listed, so it falls to the version rule below.
            Case "09/NS", "14/NS", "19/NS"
                sCode &= "/BS9"
            Case Else
                ' An empty or Nothing version, or "Base", adds no suffix, so base codes end right
                ' after the two-digit type.
                If uIn.sVersion <> Nothing AndAlso uIn.sVersion <> "Base" Then
                    sCode &= "/" & uIn.sVersion
                End If
        End Select

        Make_Code = sCode

    End Function

    ''' <summary>
    ''' Mirrors the mini product's Calculate_All, except that the lookup key is the full article
    ''' code itself.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                uOut.sDesc &= "Тип: " & uIn.sType & ", проходной" & vbCrLf
            Case Else
                uOut.sDesc &= "Тип: " & uIn.sType & vbCrLf
        End Select
        uOut.sDesc &= "Высота: " & uIn.iHeight & vbCrLf
        uOut.sDesc &= "Длина: " & uIn.iLength & vbCrLf

        uOut.sDesc &= CALC_METHOD

        ' No separate search code is built here, so the version suffix is part of the database
        ' key.
        uOut.sBaseCode = uOut.sCode
        Dim db As DBFields
        db = FindAccessDBCode(uOut.sBaseCode)

        ' An empty or Nothing name means no row was found; the method returns False with only the
        ' code, description and key filled.
        If db.sName = Nothing Then Return False

        uOut.sBaseName = db.sName
        uOut.dBasePrice = db.dPrice
        uOut.dPrice = db.dFullPrice
        uOut.dBasePower = db.dPower
        uOut.dNValue = db.dNValue
        uOut.dWeight = db.dWeight

        uOut.sDesc &= CALC_SOURCE_PRICE & Format(db.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        Dim j As Integer

        j = 2
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= j.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        Select Case uIn.sType
            Case "04/NS", "09/NS", "14/NS", "19/NS"
                uOut.sName = "Проходной теплообменник" & Info.sFullName
            Case Else
                uOut.sName = "Теплообменник" & Info.sFullName
        End Select
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class


'*** Strada Casing
Public Class csStradaCasing

    Inherits csRendario

    ''' <summary>
    ''' This casing is priced by colour and version as well as size, and it accepts lengths that are
    ''' not in the table, which Calculate_All maps onto a catalogued length.
    ''' </summary>
    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Strada Casing"
        Info.sFullName = "Кожух для радиатора Rendario Strada"
        Info.sPrefix = "CSTW"
        Info.bPossibleDifferentLength = True

        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        ' Colours "001" and "133" count as standard. They control the digit after the prefix and
        ' the standard/non-standard wording in the description.
        Info.sStandartColors = New String() {"001", "133"}

        Dim j, k As Integer

        ReDim Info.uDimensionType(3)
        Info.uDimensionType(0).sType = "06"
        Info.uDimensionType(1).sType = "10/11"
        Info.uDimensionType(2).sType = "15/16"
        Info.uDimensionType(3).sType = "20/21"

        ' Each of the 4 types gets 5 heights: 20, 35, 50, 65 and 95.
        For k = 0 To 3
            ReDim Info.uDimensionType(k).uHeight(4)
            Info.uDimensionType(k).uHeight(0).iHeight = 20
            Info.uDimensionType(k).uHeight(1).iHeight = 35
            Info.uDimensionType(k).uHeight(2).iHeight = 50
            Info.uDimensionType(k).uHeight(3).iHeight = 65
            Info.uDimensionType(k).uHeight(4).iHeight = 95
            ' Heights 20 to 65 (indexes 0 to 3) share the 14-length list from 50 to 280, and each
            ' gets its own new version array.
            For j = 0 To 3
                ReDim Info.uDimensionType(k).uHeight(j).iLength(13)
                Info.uDimensionType(k).uHeight(j).iLength(0) = 50
                Info.uDimensionType(k).uHeight(j).iLength(1) = 60
                Info.uDimensionType(k).uHeight(j).iLength(2) = 70
                Info.uDimensionType(k).uHeight(j).iLength(3) = 80
                Info.uDimensionType(k).uHeight(j).iLength(4) = 90
                Info.uDimensionType(k).uHeight(j).iLength(5) = 100
                Info.uDimensionType(k).uHeight(j).iLength(6) = 110
                Info.uDimensionType(k).uHeight(j).iLength(7) = 120
                Info.uDimensionType(k).uHeight(j).iLength(8) = 140
                Info.uDimensionType(k).uHeight(j).iLength(9) = 160
                Info.uDimensionType(k).uHeight(j).iLength(10) = 180
                Info.uDimensionType(k).uHeight(j).iLength(11) = 200
                Info.uDimensionType(k).uHeight(j).iLength(12) = 240
                Info.uDimensionType(k).uHeight(j).iLength(13) = 280
                Info.uDimensionType(k).uHeight(j).sVersion = New String() {"Base", "OP", "CL"}
            Next

            ' Height 95 is shorter-ranged: 8 lengths from 60 to 140. The range check in
            ' Calculate_All matches these limits.
            ReDim Info.uDimensionType(k).uHeight(4).iLength(7)
            Info.uDimensionType(k).uHeight(4).iLength(0) = 60
            Info.uDimensionType(k).uHeight(4).iLength(1) = 70
            Info.uDimensionType(k).uHeight(4).iLength(2) = 80
            Info.uDimensionType(k).uHeight(4).iLength(3) = 90
            Info.uDimensionType(k).uHeight(4).iLength(4) = 100
            Info.uDimensionType(k).uHeight(4).iLength(5) = 110
            Info.uDimensionType(k).uHeight(4).iLength(6) = 120
            Info.uDimensionType(k).uHeight(4).iLength(7) = 140
            Info.uDimensionType(k).uHeight(4).sVersion = New String() {"Base", "OP", "CL"}
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Example: colour "001", type "10/11", version "OP" gives "CSTW" + "0" + "." + height + length
    ''' + "10" + ".001/OP". A colour outside the standard list turns the "0" into "1".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        sCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode &= "0"
        Else
            sCode &= "1"
        End If
        sCode &= "." & Format(uIn.iHeight, RENDARIO_000)
        sCode &= Format(uIn.iLength, RENDARIO_000)
        ' Left$ keeps "10" from "10/11", and "06" passes through whole.
        sCode &= Left$(uIn.sType, 2)
        sCode &= "." & uIn.sColor

        ' Only "OP" and "CL" add a suffix; "Base" or any other value leaves the code unsuffixed.
        Select Case uIn.sVersion
            Case "OP", "CL"
                sCode &= "/" & uIn.sVersion
        End Select

        Make_Code = sCode

    End Function

    ''' <summary>
    ''' Same as Make_Code up to the type digits, but without the colour and version, so all colours
    ''' and versions of one size share a database row.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String

        Dim sCode As String

        sCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode &= "0"
        Else
            sCode &= "1"
        End If
        sCode &= "." & Format(uIn.iHeight, RENDARIO_000)
        sCode &= Format(uIn.iLength, RENDARIO_000)
        sCode &= Left$(uIn.sType, 2)

        Make_Search_Code = sCode

    End Function

    ''' <summary>
    ''' Non-standard lengths are priced on a substitute catalogued length, and a surcharge notice is
    ''' added. Lengths outside the allowed range return False before any lookup.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc &= "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc &= "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc &= "Тип прибора: " & uIn.sType & vbCrLf

        uOut.sDesc &= "Высота прибора: " & uIn.iHeight & vbCrLf
        Dim bStandart As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        ' j keeps the caller's length so it can be restored after the search code is built; later
        ' j is reused as a step counter.
        Dim j As Integer = uIn.iLength
        Dim db As DBFields

        If Not bStandart Then

            '//// The minimum length for any type is 50 mm and the maximum is 280 mm

            If j >= 50 AndAlso j <= 280 Then

                Dim newLength As Integer

                Select Case uIn.iHeight

                    Case 20, 35, 50, 65

                        ' For heights 20 to 65 the whole 50 to 280 range is already allowed, so
                        ' the length goes straight to Find_Max_Closer_Length.
                        newLength = Find_Max_Closer_Length(uIn.iHeight, j)

                    Case 95

                        ' Height 95 has a narrower table, so lengths outside 60 to 140 are
                        ' rejected here even though they passed the general check.
                        If j >= 60 AndAlso j <= 140 Then
                            newLength = Find_Max_Closer_Length(uIn.iHeight, j)
                        Else
                            Return False
                        End If

                End Select

                uOut.sDesc &= "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbCrLf
                uOut.sDesc &= "Длина кожуха, используемая для вычислений: " & newLength & vbCrLf

                ' The substitute length goes into uIn so that Make_Search_Code, called below, keys
                ' on a length that exists in the database.
                uIn.iLength = newLength

            Else

                Return False

            End If

        Else
            uOut.sDesc &= "Длина кожуха: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        uOut.sDesc &= "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc &= "стандартный"
        Else
            uOut.sDesc &= "нестандартный"
        End If
        uOut.sDesc &= vbCrLf

        Select Case uIn.sVersion
            Case "OP"
                uOut.sDesc &= "Исполнение: с держателем механического калориметра (OP)" & vbCrLf
            Case "CL"
                uOut.sDesc &= "Исполнение: закрытое, без боковых отверстий (CL)" & vbCrLf
            Case Else
                uOut.sDesc &= "Исполнение: базовое" & vbCrLf
        End Select

        uOut.sDesc &= CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        ' The requested length is put back right after the key is built, so the later steps see
        ' the length the caller asked for.
        uIn.iLength = j
        db = FindAccessDBCode(uOut.sBaseCode)

        If db.sName = Nothing Then Return False

        uOut.sBaseName = db.sName
        uOut.dBasePrice = db.dPrice
        uOut.dPrice = db.dFullPrice
        uOut.dBasePower = db.dPower
        uOut.dNValue = db.dNValue
        uOut.dWeight = db.dWeight

        If Not bStandart Then
            ' This only adds the notice of a 430.00 € charge per batch of equal length; dPrice is
            ' not changed here.
            uOut.sDesc &= vbCrLf & "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 € за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." & vbCrLf & vbCrLf
        End If

        uOut.sDesc &= CALC_SOURCE_PRICE & Format(db.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf


        ' From here j is the step number in the description, starting at 2, and it is passed to
        ' Calculate_20x_30x before the rounding line is numbered.
        j = 2
        ' If the colour/version adjustment step fails, the whole calculation fails, with no
        ' rounding or naming done.
        If Not Calculate_20x_30x(uIn, uOut, j) Then Return False

        ' Rounding comes after all adjustments, so it applies to the final price: 10.25 becomes
        ' 10.3.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc &= j.ToString & ") Округление до десятых." & vbCrLf

        uOut.sDesc &= CALC_LINE
        uOut.sDesc &= CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Non-standard lengths are marked in the product name as well as in the description.
        If bStandart Then
            uOut.sName = Info.sFullName
        Else
            uOut.sName = Info.sFullName & " (нестандартный)"
        End If
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True

    End Function

End Class
