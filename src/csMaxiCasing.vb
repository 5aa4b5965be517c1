''' <summary>
''' Prices a casing for Maxi radiators. Initialize fills the inherited Info tables of types,
''' heights, connection options and standard lengths, and Calculate_All turns one IN_PRODUCT_DESC
''' into a filled OUT_PRODUCT_DESC. Calculate_All builds the full code with Make_Code and the
''' database key with Make_Search_Code, then checks the length with the inherited
''' Is_Length_Standart. For a non-standard length from 63 to 204 it uses Find_Max_Closer_Length's
''' result only to rebuild the key. The price comes from FindAccessDBCode, then Calculate_10x, then
''' rounding to one decimal, while uOut.sDesc records a numbered trace of each step.
''' </summary>
Public Class csMaxiCasing
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = Nothing        'clean
        LotusInfo = Nothing   'clean

        Info.sName = "Maxi Casing"
        Info.sFullName = "Кожух для радиаторов Rendario Maxi"
        ' Every code built by Make_Code and Make_Search_Code, and so every database key, begins
        ' with this prefix.
        Info.sPrefix = "CMAW"

        Info.bPossibleDifferentLength = True
        Info.bVersion = True

        Info.sColor = RENDARIO_ALL_COLORS
        ' Only colours in this list count as standard. All three other methods test membership
        ' with Array.IndexOf, so a change here moves the code flag and the description together.
        Info.sStandartColors = New String() {"001", "233"}

        ' Each of the three heights offers the same five connection strings; "00" is the value
        ' Calculate_All describes as having no hole in the body.
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 44
        Info.sConnection(1).iHeight = 59
        Info.sConnection(2).iHeight = 74

        Dim ii As Integer
        For ii = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(ii).sConnection(4)
            Info.sConnection(ii).sConnection(0) = "20"
            Info.sConnection(ii).sConnection(1) = "70"
            Info.sConnection(ii).sConnection(2) = "30"
            Info.sConnection(ii).sConnection(3) = "60"
            Info.sConnection(ii).sConnection(4) = "00"
        Next

        ' Make_Code keeps only the first two characters of these types, so "15/16" contributes
        ' "15".
        ReDim Info.uDimensionType(2)
        Info.uDimensionType(0).sType = "10/11"
        Info.uDimensionType(1).sType = "15/16"
        Info.uDimensionType(2).sType = "20/21"

        For ii = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(ii).uHeight(2)

            Info.uDimensionType(ii).uHeight(0).iHeight = 44
            Info.uDimensionType(ii).uHeight(1).iHeight = 59
            Info.uDimensionType(ii).uHeight(2).iHeight = 74

            Info.uDimensionType(ii).uHeight(0).sVersion = New String() {"WT", "WF", "FT", "FF"}
            Info.uDimensionType(ii).uHeight(1).sVersion = New String() {"WT", "WF", "FT", "FF"}
            Info.uDimensionType(ii).uHeight(2).sVersion = New String() {"WT", "WF", "FT", "FF"}

            Dim jj As Integer
            ' Every type/height pair gets the same eight standard lengths, 63 to 203 in steps of
            ' 20; a request such as 150 is not among them.
            For jj = 0 To 2
                'Обычная длина
                ReDim Info.uDimensionType(ii).uHeight(jj).iLength(7)
                Info.uDimensionType(ii).uHeight(jj).iLength(0) = 63
                Info.uDimensionType(ii).uHeight(jj).iLength(1) = 83
                Info.uDimensionType(ii).uHeight(jj).iLength(2) = 103
                Info.uDimensionType(ii).uHeight(jj).iLength(3) = 123
                Info.uDimensionType(ii).uHeight(jj).iLength(4) = 143
                Info.uDimensionType(ii).uHeight(jj).iLength(5) = 163
                Info.uDimensionType(ii).uHeight(jj).iLength(6) = 183
                Info.uDimensionType(ii).uHeight(jj).iLength(7) = 203
            Next
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Concatenates the prefix, a 0/1 flag for standard or non-standard colour, a dot, height and
    ''' length each formatted with RENDARIO_000, the first two type characters, then colour, version
    ''' and connection after ".", "/" and "/". For type "20/21", colour "001", version "WT" and
    ''' connection "00", everything after the lengths reads "20.001/WT/00".
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Code = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Code = Make_Code & "0"
        Else
            Make_Code = Make_Code & "1"
        End If

        Make_Code = Make_Code & "." & Format$(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & Left$(uIn.sType, 2)
        Make_Code = Make_Code & "." & uIn.sColor
        Make_Code = Make_Code & "/" & uIn.sVersion
        Make_Code = Make_Code & "/" & uIn.sConnection
    End Function

    ''' <summary>
    ''' Same layout as Make_Code up to the type digits, then only the version: the colour itself and
    ''' the connection are dropped. All colours sharing the standard flag and all connection options
    ''' of one size and version therefore map to one database key.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Make_Search_Code = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            Make_Search_Code = Make_Search_Code & "0"
        Else
            Make_Search_Code = Make_Search_Code & "1"
        End If

        Make_Search_Code = Make_Search_Code & "." & Format$(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format$(uIn.iLength, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Left$(uIn.sType, 2)
        Make_Search_Code = Make_Search_Code & "/" & uIn.sVersion
    End Function

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        'Формируем базовый код, т.к. обратится к базе можно только через него
        uOut.sBaseCode = Make_Search_Code(uIn)

        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbNewLine
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbNewLine
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbNewLine
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbNewLine
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbNewLine
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbNewLine

        Dim bLength As Boolean = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        Dim iOldLength As Integer = uIn.iLength
        If Not bLength Then
            ' A non-standard length from 63 to 204 is priced at the length Find_Max_Closer_Length
            ' returns for this height. Any length outside that range returns False with only part
            ' of the description written.
            If iOldLength >= 63 AndAlso _
               iOldLength <= 204 Then

                Dim iMaxCloserLength As Integer = Find_Max_Closer_Length(uIn.iHeight, iOldLength)

                uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", нестандартная" & vbNewLine
                uOut.sDesc = uOut.sDesc & "Длина кожуха, используемая для вычислений: " & iMaxCloserLength & vbNewLine

                uIn.iLength = iMaxCloserLength
                uOut.sBaseCode = Make_Search_Code(uIn)
            Else
                Return False
            End If
        Else
            uOut.sDesc = uOut.sDesc & "Длина кожуха: " & uIn.iLength & ", стандартная" & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & "стандартный"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартный"
        End If

        uOut.sDesc = uOut.sDesc & vbNewLine

        Select Case uIn.sConnection
            Case "00"
                uOut.sDesc = uOut.sDesc & "Отверстие в корпусе: отсутствует" & vbNewLine
            Case Else
                uOut.sDesc = uOut.sDesc & "Отверстие в корпусе: под подключение " & uIn.sConnection & vbNewLine
        End Select

        uOut.sDesc = uOut.sDesc & CALC_METHOD

        'Запись исходного IN_PRODUCT_DESC
        uIn.iLength = iOldLength

        ' The length was restored just above, so Calculate_10x receives the requested length while
        ' the database row was chosen with the substituted one.
        Dim uBase As DBFields
        uBase = FindAccessDBCode(uOut.sBaseCode)
        ' An empty name means the key was not found; False is returned with uOut holding only
        ' codes and partial text.
        If uBase.sName = vbNullString Then Return False

        uOut.sBaseName = uBase.sName
        uOut.dBasePrice = uBase.dPrice
        uOut.dPrice = uBase.dFullPrice
        uOut.dBasePower = uBase.dPower
        uOut.dNValue = uBase.dNValue
        uOut.dWeight = uBase.dWeight

        ' For a non-standard length the surcharge is only a note in the description; no amount is
        ' added to dPrice here.
        If Not bLength Then
            uOut.sDesc = uOut.sDesc & vbNewLine & _
                         "Обратите внимание, кожух имеет нестандартную длину. При размещении данного заказа необходимо будет доплатить 430.00 €" & _
                         " за каждую партию, одинаковую по длине. Количество кожухов в партии не имеет значения." & vbNewLine & vbNewLine
        End If

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uBase.dFullPrice, RENDARIO_ROUND) & " €." & vbNewLine

        Dim iCount As Integer
        ' Steps are numbered from 2. Calculate_10x receives iCount, and the rounding step is
        ' labelled with whatever value iCount holds afterwards. A False from Calculate_10x aborts
        ' the calculation.
        iCount = 2

        If Calculate_10x(uIn, uOut, iCount) = False Then Return False

        ' Rounds to one decimal with midpoints away from zero, so 12.25 becomes 12.3 and 12.24
        ' becomes 12.2.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iCount.ToString & ") Округление до десятых." & vbNewLine

        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        If bLength Then
            uOut.sName = Info.sFullName & " " & uIn.sVersion
        Else
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
End Class
