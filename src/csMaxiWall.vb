''' <summary>
''' Describes one radiator model. Initialize fills the Info and LotusInfo structures with the
''' model's heights, connections, types, versions and lengths, and the other methods read them back,
''' so it must run before any code is built. Make_Code builds the full article code, and
''' Make_Search_Code builds a shorter key without color and connection. Calculate_All looks up the
''' base price record by that key, adds a top-connection surcharge and the steps of Calculate_10x,
''' and rounds the price. It also writes a numbered description into uOut, and a failed lookup or an
''' out-of-range length ends it with False.
''' </summary>
Public Class csMaxiWall
    Inherits csRendario

#Region "ИНИЦИАЛИЗАЦИЯ"
    Public Overrides Sub Initialize()
        ' Assigning Nothing resets every field of both structures to its default, so nothing from
        ' an earlier call survives before the fields below are set.
        Info = Nothing
        LotusInfo = Nothing

        Info.sName = "Maxi Wall"
        Info.sFullName = "Радиатор Rendario Maxi Wall"
        Info.sPrefix = "MAXW"
        Info.bPossibleDifferentLength = True
        Info.bVersion = True

        Info.sColor = RENDARIO_ALL_COLORS
        ' A color in this list gives flag 0 in both code builders and is described as standard;
        ' any other color gives flag 1.
        Info.sStandartColors = New String() {"001", "233"}
        ReDim Info.sConnection(2)
        Info.sConnection(0).iHeight = 44
        Info.sConnection(1).iHeight = 59
        Info.sConnection(2).iHeight = 74
        Dim iCount As Integer
        ' All three connection heights accept the same five connection codes.
        For iCount = 0 To UBound(Info.sConnection)
            Info.sConnection(iCount).sConnection = New String() {"20", "70", _
                                                                 "30", "60", "00"}
        Next iCount
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "15"
        Info.uDimensionType(2).sType = "20"
        Info.uDimensionType(3).sType = "11"
        Info.uDimensionType(4).sType = "16"
        Info.uDimensionType(5).sType = "21"
        ' Every one of the six types gets the same three heights, both versions and the same eight
        ' lengths, from 63 to 203 in steps of 20.
        For iCount = 0 To UBound(Info.uDimensionType)
            ReDim Info.uDimensionType(iCount).uHeight(2)
            Info.uDimensionType(iCount).uHeight(0).iHeight = 44
            Info.uDimensionType(iCount).uHeight(1).iHeight = 59
            Info.uDimensionType(iCount).uHeight(2).iHeight = 74
            Info.uDimensionType(iCount).uHeight(0).sVersion = New String() {"WT", "WF"}
            Info.uDimensionType(iCount).uHeight(1).sVersion = New String() {"WT", "WF"}
            Info.uDimensionType(iCount).uHeight(2).sVersion = New String() {"WT", "WF"}
            Dim iCount2 As Integer
            For iCount2 = 0 To 2
                Info.uDimensionType(iCount).uHeight(iCount2).iLength = New Integer() {63, 83, 103, 123, 143, 163, 183, 203}
            Next iCount2
        Next iCount

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub
#End Region

#Region "ГЕНЕРАЦИЯ КОДА"
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String
        sCode = Info.sPrefix
        ' Array.IndexOf returns -1 for a color that is not listed, so only the standard colors
        ' give flag 0.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        ' Worked example: color 001, version WT and connection 20 give a code that starts with
        ' MAXW0. and ends with .001/WT/20, with the formatted height, the formatted length and the
        ' type between them.
        sCode = sCode & "." & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)
        sCode = sCode & uIn.sType
        sCode = sCode & "." & uIn.sColor
        sCode = sCode & "/" & uIn.sVersion
        sCode = sCode & "/" & uIn.sConnection
        Make_Code = sCode
    End Function
#End Region

#Region "ПОИСКОВЫЙ КОД"
    ''' <summary>
    ''' Same layout as Make_Code but without the color and connection parts, so requests that differ
    ''' only in connection, or in color within the same flag, share one key.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String
        sCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        sCode = sCode & "." & Format$(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format$(uIn.iLength, RENDARIO_000)
        sCode = sCode & uIn.sType
        sCode = sCode & "/" & uIn.sVersion
        Make_Search_Code = sCode
    End Function
#End Region

#Region "РАСЧЁТ"
    'Произвести расчёт программы
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim bStandartLength As Boolean, iNewLength As Integer, iOldLength As Integer
        Dim uFoundRecord As DBFields, sCode As String

        ' Both codes are first built from the requested length; uOut.sCode keeps it, while
        ' uOut.sBaseCode may be rebuilt below.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbCrLf

        'Проверяем длину прибора - на стандартность
        bStandartLength = Is_Length_Standart(uIn.iHeight, uIn.iLength)
        iOldLength = uIn.iLength
        If bStandartLength = False Then
            ' A nonstandard length from 63 to 204 inclusive is replaced by the value from
            ' Find_Max_Closer_Length; any other length returns False before uOut gets a price.
            If iOldLength >= 63 AndAlso iOldLength <= 204 Then
                iNewLength = Find_Max_Closer_Length(uIn.iHeight, iOldLength)
            Else : Return False
            End If
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", нестандартная" & vbCrLf
            uOut.sDesc = uOut.sDesc & "Длина прибора, используемая для вычислений: " & iNewLength & vbCrLf
            uIn.iLength = iNewLength

            ' The key is rebuilt with the replacement length so the price lookup uses it, while
            ' uOut.sCode still carries the requested length.
            uOut.sBaseCode = Make_Search_Code(uIn)
        Else
            uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & ", стандартная" & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & ", стандартный"
        Else : uOut.sDesc = uOut.sDesc & ", нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf

        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection
        ' Only 30 and 60 are described as nonstandard top connections; every other value, even one
        ' not listed in Info, is described as standard.
        Select Case uIn.sConnection
            Case "30" : uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее левое"
            Case "60" : uOut.sDesc = uOut.sDesc & ", нестандартное, верхнее правое"
            Case Else : uOut.sDesc = uOut.sDesc & ", стандартное"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf
        If uIn.bNS = True Then uOut.sDesc = uOut.sDesc & "Теплообменник: нестандартный, проходной" & vbCrLf

        'Расчёт...
        uOut.sDesc = uOut.sDesc & CALC_METHOD


        '//Дальше используем исходную длину прибора из документа
        uIn.iLength = iOldLength
        '//Базовая запись прибора
        '//================================================================
        uFoundRecord = FindAccessDBCode(uOut.sBaseCode)
        ' The lookup uses the key built from the replacement length, while uIn.iLength has already
        ' been restored to the requested length for the later steps. A missing record returns
        ' False, and uOut then holds codes and text but no price.
        If uFoundRecord.sName = Nothing Then Return False

        uOut.sBaseName = uFoundRecord.sName
        uOut.dBasePrice = uFoundRecord.dPrice
        uOut.dPrice = uFoundRecord.dFullPrice
        uOut.dBasePower = uFoundRecord.dPower
        uOut.dNValue = uFoundRecord.dNValue
        uOut.dWeight = uFoundRecord.dWeight
        ' The warning is written only when the length was replaced.
        If bStandartLength = False Then uOut.sWarning = "Обратите внимание, прибор имеет нестандартную длину. К рассчитанной цене прибора будет применена специальная наценка. Информация о величине наценки доступна только по запросу на заводе."

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format$(uFoundRecord.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        '//Доплата за верхнее подключение
        '//================================================================
        Dim iCode As Integer = 2
        ' The surcharge adds its price, full price and weight to the totals, but not its power. A
        ' height other than 44, 59 or 74 leaves sCode as Nothing when it is looked up.
        If (uIn.sConnection = "30") Or (uIn.sConnection = "60") Then
            sCode = Nothing
            Select Case uIn.iHeight
                Case 44 : sCode = "50900.1300300"
                Case 59 : sCode = "50900.1300600"
                Case 74 : sCode = "50900.1300900"
            End Select

            uFoundRecord = FindAccessDBCode(sCode)
            If uFoundRecord.sName = Nothing Then Return False

            uOut.dBasePrice = uOut.dBasePrice + uFoundRecord.dPrice '//Базовая цена прибора
            uOut.dPrice = uOut.dPrice + uFoundRecord.dFullPrice '//Цена по прайсу с наценкой
            uOut.dWeight = uOut.dWeight + uFoundRecord.dWeight
            uOut.sDesc = uOut.sDesc & iCode.ToString & ") Доплата за верхнее подключение. Код: " & sCode & ", цена: " & CStr(uFoundRecord.dFullPrice) & " €." & vbCrLf
            ' The step counter advances only when a surcharge line was written, so the numbering
            ' stays consecutive.
            iCode = iCode + 1
        End If

        ' iCode is passed on so the lines Calculate_10x adds can continue the numbering; a False
        ' from it aborts the whole calculation.
        If Calculate_10x(uIn, uOut, iCode) = False Then Return False

        '//Округление цены до десятых
        '//================================================================
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding just above keeps one decimal and rounds away from zero, so 12.25 becomes
        ' 12.3 rather than the 12.2 that banker's rounding would give.
        uOut.sDesc = uOut.sDesc & iCode.ToString & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format$(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Either a replaced length or bNS marks the name as nonstandard; the test uses
        ' bStandartLength, not the restored uIn.iLength.
        If bStandartLength = True And uIn.bNS = False Then
            uOut.sName = Info.sFullName & " " & uIn.sVersion
        Else
            uOut.sName = Info.sFullName & " " & uIn.sVersion & " (нестандартный)"
        End If

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
#End Region

End Class
