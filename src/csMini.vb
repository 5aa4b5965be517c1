''' <summary>
''' Two radiator models share one pattern. Initialize fills the inherited Info description with
''' eleven type codes, their heights and sixteen allowed lengths, plus colours and, for csMiniFS
''' only, feet. Calculate_All builds the full order code with Make_Code and a narrower base code for
''' a database lookup. It takes the starting price from the matched row and then hands uOut to the
''' inherited surcharge steps before rounding to one decimal. A non-standard length is priced from a
''' substitute length found in the table, while the order code keeps the requested length. Every
''' code and price method reads Info, which these classes set only in Initialize, so Initialize must
''' run first.
''' </summary>
Public Class csMiniFS
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Info and LotusInfo are replaced with fresh instances, so a second call discards anything set
    ''' earlier and rebuilds the same table.
    ''' </summary>
    Public Overrides Sub Initialize()
        MyBase.Info = New csRendario.PRODUCT_DESC
        MyBase.LotusInfo = New csRendario.LOTUS_DESC

        MyBase.Info.sName = "Mini Free-standing"
        MyBase.Info.sFullName = "Радиатор Rendario Mini Free-standing"
        MyBase.Info.sPrefix = "MINF"
        MyBase.Info.bPossibleDifferentLength = True
        MyBase.Info.bPossibleNS = True
        MyBase.Info.sColor = RENDARIO_ALL_COLORS
        ' Colours in this list count as standard: Make_Code and Make_Search_Code write 0 after the
        ' prefix for them and 1 for any other, and Calculate_All labels them standard or
        ' non-standard from the same check.
        MyBase.Info.sStandartColors = New String() {"001", "133"}
        ' ReDim with upper bound Length gives one more slot than there are colours. Slot 0 takes
        ' the casing entry set next, and CopyTo at index 1 fills the rest exactly; for example, 40
        ' colours give indices 0 to 40.
        ReDim MyBase.Info.sFeetColor(RENDARIO_ALL_COLORS.Length)
        ' sFeetColor(0) acts as the "same as casing" marker: Make_Code leaves it out of the code
        ' and Calculate_All reports it as standard.
        MyBase.Info.sFeetColor.SetValue("Кожуха", 0)
        RENDARIO_ALL_COLORS.CopyTo(MyBase.Info.sFeetColor, 1)
        ' Five feet codes, indices 0 to 4. Make_Search_Code folds FS, FM and FL into one of two
        ' rows and passes AS and AL through unchanged.
        ReDim MyBase.Info.sFeet(4)
        MyBase.Info.sFeet(0) = "FS"
        MyBase.Info.sFeet(1) = "FM"
        MyBase.Info.sFeet(2) = "FL"
        MyBase.Info.sFeet(3) = "AS"
        MyBase.Info.sFeet(4) = "AL"
        ' Eleven type codes, indices 0 to 10, are grouped by position below: 0 to 2 get height 8,
        ' 3 to 6 get height 13, and 7 to 10 get heights 23 and 28, so reordering this list changes
        ' which heights a type offers.
        ReDim MyBase.Info.uDimensionType(10)
        MyBase.Info.uDimensionType(0).sType = "09"
        MyBase.Info.uDimensionType(1).sType = "14"
        MyBase.Info.uDimensionType(2).sType = "19"
        MyBase.Info.uDimensionType(3).sType = "05"
        MyBase.Info.uDimensionType(4).sType = "10"
        MyBase.Info.uDimensionType(5).sType = "15"
        MyBase.Info.uDimensionType(6).sType = "20"
        MyBase.Info.uDimensionType(7).sType = "06"
        MyBase.Info.uDimensionType(8).sType = "11"
        MyBase.Info.uDimensionType(9).sType = "16"
        MyBase.Info.uDimensionType(10).sType = "21"
        Dim i As Integer
        Dim j As Integer
        'setup for all Lenght
        For i = 0 To 2
            ' Each type in this group has a single height entry.
            ReDim MyBase.Info.uDimensionType(i).uHeight(0)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 8
            j = 0
            ' Sixteen lengths per height: 60 to 120 in steps of 10, then 140 to 300 in steps of
            ' 20. The values 60 and 300 are the bounds Calculate_All checks for non-standard
            ' lengths.
            ReDim MyBase.Info.uDimensionType(i).uHeight(0).iLength(15)
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next
        For i = 3 To 6
            ReDim MyBase.Info.uDimensionType(i).uHeight(0)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 13
            ReDim MyBase.Info.uDimensionType(i).uHeight(0).iLength(15)
            ' j is still 0 from the previous loop, so these writes fill the uHeight(0) length
            ' array just sized; this loop never sets j itself.
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next i
        ' UBound ties this loop to the end of the type list, here indices 7 to 10.
        For i = 7 To UBound(MyBase.Info.uDimensionType)
            ReDim MyBase.Info.uDimensionType(i).uHeight(1)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 23
            MyBase.Info.uDimensionType(i).uHeight(1).iHeight = 28
            ' Both heights of these types get the same sixteen lengths.
            For j = 0 To 1
                ReDim MyBase.Info.uDimensionType(i).uHeight(j).iLength(15)
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
            Next j
        Next i

        ' Group and discount hold the same text and are copied unchanged into every successful
        ' result at the end of Calculate_All.
        MyBase.LotusInfo.sGroup = "Радиаторы RENDARIO"
        MyBase.LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' Layout: prefix, colour digit, '.', height, length, type, '.', colour, '/', feet, then
    ''' optional '/' feet colour and '/NS'. For example, prefix MINF with colour 001, feet FL, no
    ''' feet colour and bNS False gives MINF0, a dot, the formatted height and length, the type,
    ''' then .001/FL.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Make_Code = MyBase.Info.sPrefix
        If Array.IndexOf(MyBase.Info.sStandartColors, uIn.sColor) >= 0 Then _
            Make_Code = Make_Code + "0" Else Make_Code = Make_Code + "1"
        Make_Code = Make_Code + "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code + Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code + uIn.sType
        Make_Code = Make_Code + "." + uIn.sColor
        Make_Code = Make_Code + "/" + uIn.sFeet
        ' The feet colour is appended only when it is set, is not the casing marker in
        ' sFeetColor(0), and differs from the body colour. So feet colour 001 on a 001 body adds
        ' nothing.
        If Not IsNothing(uIn.sFeetColor) AndAlso uIn.sFeetColor <> MyBase.Info.sFeetColor(0) AndAlso uIn.sFeetColor <> uIn.sColor Then
            Make_Code = Make_Code + "/" + uIn.sFeetColor
        End If
        If uIn.bNS Then Make_Code = Make_Code + "/NS"
        Return Make_Code
    End Function
    ''' <summary>
    ''' This is the key for the price row. It uses the same prefix, colour digit, height, length and
    ''' type as Make_Code but omits the colour, feet colour and NS, so all colours in one standard
    ''' class share a row.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Make_Search_Code = MyBase.Info.sPrefix
        If Array.IndexOf(MyBase.Info.sStandartColors, uIn.sColor) >= 0 Then _
            Make_Search_Code = Make_Search_Code + "0" Else Make_Search_Code = Make_Search_Code + "1"
        Make_Search_Code = Make_Search_Code + "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code + Format(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code + uIn.sType
        ' Here FS, FM and FL are merged: heights 23 and 28 look up the FM row and heights 8 and 13
        ' the FS row. For example, FL at height 28 searches with /FM. Any other height with these
        ' feet gets no feet suffix.
        Select Case uIn.sFeet
            Case "FS", "FM", "FL"
                If uIn.iHeight = 23 Or uIn.iHeight = 28 Then Make_Search_Code = Make_Search_Code + "/FM" : Exit Select
                If uIn.iHeight = 8 Or uIn.iHeight = 13 Then Make_Search_Code = Make_Search_Code + "/FS"
            ' AS and AL keep their own rows.
            Case Else
                Make_Search_Code = Make_Search_Code + "/" + uIn.sFeet
        End Select
    End Function
    ''' <summary>
    ''' Returns False when a non-standard length lies outside 60 to 300, when no database row
    ''' matches the base code, or when any surcharge step fails. In each case uOut may already be
    ''' partly filled.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim bIsLenStandart As Boolean, lTT As Integer, tLen As Integer
        Dim uDBData As modDBs.DBFields
        ' The order code is built from the requested length, before any substitution.
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." + vbCrLf
        uOut.sDesc = uOut.sDesc + "Код: " + uOut.sCode + vbCrLf
        uOut.sDesc = uOut.sDesc + "Наименование: " + MyBase.Info.sName + vbCrLf

        uOut.sDesc = uOut.sDesc + "Тип прибора: " + uIn.sType + vbCrLf
        uOut.sDesc = uOut.sDesc + "Высота прибора: " + CStr(uIn.iHeight) + vbCrLf
        ' Is_Length_Standart and Find_Max_Closer_Length are inherited and read the table that
        ' Initialize built.
        bIsLenStandart = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        tLen = uIn.iLength
        If Not bIsLenStandart Then
            If tLen >= 60 AndAlso tLen <= 300 Then
                ' The lookup runs twice: the first result plus one is fed back in, and the second
                ' result becomes the pricing length lTT.
                lTT = Find_Max_Closer_Length(uIn.iHeight, tLen) + 1
                lTT = Find_Max_Closer_Length(uIn.iHeight, lTT)
            Else
                Return False
            End If
            uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", нестандартная" + vbCrLf
            uOut.sDesc = uOut.sDesc + "Длина прибора, используемая для вычислений (+2 размера): " + CStr(lTT) + vbCrLf
            ' From here until the restore below, uIn.iLength holds lTT, so Make_Search_Code builds
            ' the base code from the substitute length.
            uIn.iLength = lTT
        Else : uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", стандартная" + vbCrLf
        End If

        uOut.sDesc = uOut.sDesc + "Цвет: " + uIn.sColor
        If Array.IndexOf(MyBase.Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + ", стандартный"
        Else : uOut.sDesc = uOut.sDesc + ", нестандартный"
        End If
        uOut.sDesc = uOut.sDesc + vbCrLf
        uOut.sDesc = uOut.sDesc + "Тип ножек: " + uIn.sFeet
        Select Case uIn.sFeet
            Case "FS" : uOut.sDesc = uOut.sDesc + " (фиксированные короткие)"
            Case "FM" : uOut.sDesc = uOut.sDesc + " (фиксированные средние)"
            Case "FL" : uOut.sDesc = uOut.sDesc + " (фиксированные удлиненные)"
            Case "AS" : uOut.sDesc = uOut.sDesc + " (регулируемые короткие)"
            Case "AL" : uOut.sDesc = uOut.sDesc + " (регулируемые удлиненные)"
        End Select
        uOut.sDesc = uOut.sDesc + vbCrLf
        ' An empty feet colour is turned into the casing marker, so the next Select reports it as
        ' standard.
        If uIn.sFeetColor = Nothing Then uIn.sFeetColor = MyBase.Info.sFeetColor(0)
        Select Case uIn.sFeetColor
            ' Both the marker and a feet colour equal to the body colour count as standard, which
            ' matches the cases Make_Code leaves out of the code.
            Case MyBase.Info.sFeetColor(0), uIn.sColor
                uOut.sDesc = uOut.sDesc + "Цвет ножек: стандартный, в цвет кожуха" + vbCrLf
            Case Else
                uOut.sDesc = uOut.sDesc + "Цвет ножек: " + uIn.sFeetColor + ", нестандартный" + vbCrLf
        End Select

        If uIn.bNS Then uOut.sDesc = uOut.sDesc + "Теплообменник: нестандартный, проходной" + vbCrLf

        uOut.sDesc = uOut.sDesc + CALC_METHOD
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Restoring the length here means the lookup key keeps lTT, while the surcharge steps see
        ' uIn.iLength as entered.
        uIn.iLength = tLen 'востанавливаем исходную длину
        uDBData = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' A row without a name means no match, so no price is produced.
        If uDBData.sName = Nothing Then Return False
        uOut.sBaseName = uDBData.sName
        uOut.dBasePrice = uDBData.dPrice
        ' dPrice starts from the row's full price, and each following step adjusts it in place.
        uOut.dPrice = uDBData.dFullPrice
        uOut.dBasePower = uDBData.dPower
        uOut.dNValue = uDBData.dNValue
        uOut.dWeight = uDBData.dWeight
        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(uDBData.dFullPrice, RENDARIO_ROUND) + " €." + vbCrLf
        ' iStep numbers the lines the following steps add to sDesc. It starts at 2, and whatever
        ' value it holds afterwards numbers the rounding line.
        Dim iStep As Integer = 2
        If Not Calculate_20x_30x(uIn, uOut, iStep) Then Return False
        ' The feet step is called only in csMiniFS; csMiniWall prices without it.
        If Not Calculate_20x_30x_Feets(uIn, uOut, iStep) Then Return False
        If Not Calculate_NS(uIn, uOut, iStep) Then Return False
        ' AwayFromZero rounds a midpoint up in magnitude, so 0.25 becomes 0.3 where banker's
        ' rounding would give 0.2. Rounding comes after every surcharge, so those steps work on
        ' the unrounded price.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc += iStep.ToString() + ") Округление до десятых." + vbCrLf
        uOut.sDesc += CALC_LINE
        uOut.sDesc += CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO
        ' The name is marked non-standard for a non-standard length or an NS exchanger; colour and
        ' feet never affect it.
        If bIsLenStandart And Not uIn.bNS Then
            uOut.sName = MyBase.Info.sFullName
        Else
            uOut.sName = MyBase.Info.sFullName + " (нестандартный)"
        End If
        'lotus values
        uOut.sGroup = MyBase.LotusInfo.sGroup
        uOut.sDiscount = MyBase.LotusInfo.sDiscount
        Return True
    End Function

End Class
''' <summary>
''' This class has the same dimension table and colour rules as csMiniFS but no feet: its Initialize
''' sets neither sFeet nor sFeetColor, and no code or price step here reads them.
''' </summary>
Public Class csMiniWall
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This builds a separate copy of the type, height and length table in csMiniFS.Initialize;
    ''' editing one copy leaves the other unchanged.
    ''' </summary>
    Public Overrides Sub Initialize()
        MyBase.Info = New csRendario.PRODUCT_DESC
        MyBase.LotusInfo = New csRendario.LOTUS_DESC
        MyBase.Info.sName = "Mini Wall"
        MyBase.Info.sFullName = "Радиатор Rendario Mini Wall"
        MyBase.Info.sPrefix = "MINW"
        MyBase.Info.bPossibleDifferentLength = True
        MyBase.Info.bPossibleNS = True
        MyBase.Info.sColor = RENDARIO_ALL_COLORS
        MyBase.Info.sStandartColors = New String() {"001", "133"}
        ReDim MyBase.Info.uDimensionType(10)
        MyBase.Info.uDimensionType(0).sType = "09"
        MyBase.Info.uDimensionType(1).sType = "14"
        MyBase.Info.uDimensionType(2).sType = "19"
        MyBase.Info.uDimensionType(3).sType = "05"
        MyBase.Info.uDimensionType(4).sType = "10"
        MyBase.Info.uDimensionType(5).sType = "15"
        MyBase.Info.uDimensionType(6).sType = "20"
        MyBase.Info.uDimensionType(7).sType = "06"
        MyBase.Info.uDimensionType(8).sType = "11"
        MyBase.Info.uDimensionType(9).sType = "16"
        MyBase.Info.uDimensionType(10).sType = "21"
        Dim i As Integer
        Dim j As Integer
        'setup for all Lenght
        For i = 0 To 2
            ReDim MyBase.Info.uDimensionType(i).uHeight(0)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 8
            j = 0
            ReDim MyBase.Info.uDimensionType(i).uHeight(0).iLength(15)
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next
        For i = 3 To 6
            ReDim MyBase.Info.uDimensionType(i).uHeight(0)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 13
            ReDim MyBase.Info.uDimensionType(i).uHeight(0).iLength(15)
            ' j is still 0 from the previous loop, so these writes fill the uHeight(0) length
            ' array just sized.
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
            MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
        Next i
        ' UBound ties this loop to the last type, covering indices 7 to 10 with heights 23 and 28.
        For i = 7 To UBound(MyBase.Info.uDimensionType)
            ReDim MyBase.Info.uDimensionType(i).uHeight(1)
            MyBase.Info.uDimensionType(i).uHeight(0).iHeight = 23
            MyBase.Info.uDimensionType(i).uHeight(1).iHeight = 28
            For j = 0 To 1
                ReDim MyBase.Info.uDimensionType(i).uHeight(j).iLength(15)
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(0) = 60
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(1) = 70
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(2) = 80
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(3) = 90
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(4) = 100
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(5) = 110
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(6) = 120
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(7) = 140
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(8) = 160
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(9) = 180
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(10) = 200
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(11) = 220
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(12) = 240
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(13) = 260
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(14) = 280
                MyBase.Info.uDimensionType(i).uHeight(j).iLength(15) = 300
            Next j
        Next i

        MyBase.LotusInfo.sGroup = "Радиаторы RENDARIO"
        MyBase.LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' This is csMiniFS.Make_Code without the feet and feet-colour parts: prefix, colour digit,
    ''' '.', height, length, type, '.', colour, then an optional '/NS'.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As csRendario.IN_PRODUCT_DESC) As String
        Make_Code = MyBase.Info.sPrefix
        If Array.IndexOf(MyBase.Info.sStandartColors, uIn.sColor) >= 0 Then _
            Make_Code = Make_Code + "0" Else Make_Code = Make_Code + "1"
        Make_Code = Make_Code + "." + Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code + Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code + uIn.sType
        Make_Code = Make_Code + "." + uIn.sColor
        If uIn.bNS Then Make_Code = Make_Code + "/NS"
        Return Make_Code
    End Function

    ''' <summary>
    ''' Returns False for a non-standard length outside 60 to 300, a missing database row, or a
    ''' failed surcharge step. There is no feet handling, so the description has no feet lines.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As csRendario.IN_PRODUCT_DESC, ByRef uOut As csRendario.OUT_PRODUCT_DESC) As Boolean
        Dim bIsLenStandart As Boolean, lTT As Integer, tLen As Integer
        Dim uDBData As modDBs.DBFields
        ' csMiniWall does not override Make_Search_Code, so the inherited one builds this key. It
        ' is built first from the requested length and is used as is only when that length is
        ' standard.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        uOut.sDesc = "Исходные данные..." + vbCrLf
        uOut.sDesc = uOut.sDesc + "Код: " + uOut.sCode + vbCrLf
        uOut.sDesc = uOut.sDesc + "Наименование: " + MyBase.Info.sName + vbCrLf

        uOut.sDesc = uOut.sDesc + "Тип прибора: " + uIn.sType + vbCrLf
        uOut.sDesc = uOut.sDesc + "Высота прибора: " + CStr(uIn.iHeight) + vbCrLf
        bIsLenStandart = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        tLen = uIn.iLength
        If Not bIsLenStandart Then
            ' The values 60 and 300 are the first and last lengths in the table. A non-standard
            ' length outside them fails the calculation before any lookup.
            If tLen >= 60 AndAlso tLen <= 300 Then
                lTT = Find_Max_Closer_Length(uIn.iHeight, tLen) + 1
                lTT = Find_Max_Closer_Length(uIn.iHeight, lTT)
            Else
                Return False
            End If
            uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", нестандартная" + vbCrLf
            uOut.sDesc = uOut.sDesc + "Длина прибора, используемая для вычислений (+2 размера): " + CStr(lTT) + vbCrLf
            ' uIn.iLength holds the substitute length only while the search code is rebuilt. The
            ' surcharge steps below see the requested length.
            uIn.iLength = lTT
            uOut.sBaseCode = Make_Search_Code(uIn)
            uIn.iLength = tLen
        Else : uOut.sDesc = uOut.sDesc + "Длина прибора: " + CStr(uIn.iLength) + ", стандартная" + vbCrLf
        End If

        uOut.sDesc = uOut.sDesc + "Цвет: " + uIn.sColor
        If Array.IndexOf(MyBase.Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc + ", стандартный"
        Else : uOut.sDesc = uOut.sDesc + ", нестандартный"
        End If
        uOut.sDesc = uOut.sDesc + vbCrLf

        If uIn.bNS Then uOut.sDesc = uOut.sDesc + "Теплообменник: нестандартный, проходной" + vbCrLf

        uOut.sDesc = uOut.sDesc + CALC_METHOD

        ' The lookup uses whichever base code was built last: the requested-length key for a
        ' standard length, otherwise the key rebuilt with lTT.
        uDBData = modDBs.FindAccessDBCode(uOut.sBaseCode)
        If uDBData.sName = Nothing Then Return False
        uOut.sBaseName = uDBData.sName
        uOut.dBasePrice = uDBData.dPrice
        uOut.dPrice = uDBData.dFullPrice
        uOut.dBasePower = uDBData.dPower
        uOut.dNValue = uDBData.dNValue
        uOut.dWeight = uDBData.dWeight
        uOut.sDesc = uOut.sDesc + CALC_SOURCE_PRICE + Format(uDBData.dFullPrice, RENDARIO_ROUND) + " €." + vbCrLf
        Dim iStep As Integer = 2
        ' Only the length step and the NS step run here, each reading the requested length
        ' restored above.
        If Not Calculate_20x_30x(uIn, uOut, iStep) Then Return False
        If Not Calculate_NS(uIn, uOut, iStep) Then Return False
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc += iStep.ToString() + ") Округление до десятых." + vbCrLf
        uOut.sDesc += CALC_LINE
        uOut.sDesc += CALC_TOTAL + Format(uOut.dPrice, RENDARIO_ROUND) + CALC_EURO
        ' As in csMiniFS, only a non-standard length or bNS marks the name non-standard.
        If bIsLenStandart And Not uIn.bNS Then
            uOut.sName = MyBase.Info.sFullName
        Else
            uOut.sName = MyBase.Info.sFullName + " (нестандартный)"
        End If
        'lotus values
        uOut.sGroup = MyBase.LotusInfo.sGroup
        uOut.sDiscount = MyBase.LotusInfo.sDiscount
        Return True
    End Function

End Class
