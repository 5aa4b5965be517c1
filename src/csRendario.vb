''' <summary>
''' Prices and names one configurable radiator selection. It builds an article code and a separate
''' search code from the customer's choices, looks up the base item by the search code, adds
''' surcharges, rounds the price and fills the output record. Calculate_All drives this path: it
''' makes both codes first, then runs Calculate_Design_Initial_Steps for base data and the
''' description header, then one final step chosen by LotusInfo.sGroup. The Info and LotusInfo
''' fields are shared state read by the validators, the code builders and the final steps. The
''' surcharge helpers share the step counter iNum by reference, so each appended description line
''' takes the next number.
''' </summary>
Public Class csRendario

#Region "Возможные цвета и структура данных"

    ''' <summary>
    ''' Catalogue description of one product line. The validation helpers and code builders read it
    ''' through the Info field. Array members left as Nothing are treated by the Is_*_Possible
    ''' checks as "no restriction".
    ''' </summary>
    Structure PRODUCT_DESC             'Весь перечень позиций в базе
        Dim sName As String                 'Наименование товара
        Dim sFullName As String
        Dim sPrefix As String               'Артикул принтера
        Dim sSearchPrefix As String         'Артикул для поиска в Access DB
        Dim sSuffix As String               'Дополнение по ТУ к артикулу принтера
        Dim uDimensionType() As DimensionType   '-Тип
        Dim sColor() As String              '-Цвета 
        Dim sStandartColors() As String     'Стандартные цвета
        Dim sConnection() As ConnectionsAndHeight             '-Сторона извлечения
        Dim sFeet() As String               '-Ножка
        Dim sFrames() As FramesTypesAndColors              '-Рамка с жалюзи для Волны
        Dim sGrille() As GrillesTypesAndColors
        Dim sCorner() As String           '-Угловое исполнение
        Dim bVersion As Boolean             'Доп. признак - наличие вариантов исполнения
        Dim bPossibleDifferentLength As Boolean 'Доп. признак - наличие различной длины при одной высоте (Дубля)
        Dim bPossibleNS As Boolean
        Dim sFeetColor() As String               '-Цвет ножек
        Dim bDBE As Boolean                 '-Наличие полоски
    End Structure

    ''' <summary>
    ''' One radiator type with its allowed heights. Find_Max_Closer_Length and Is_Length_Standart
    ''' walk every type in array order.
    ''' </summary>
    Structure DimensionType                   'Тип радиатора
        Dim sType As String         '-Тип 
        Dim uHeight() As HeightAndLenght    '-Высота и Длина
    End Structure

    ''' <summary>
    ''' One height with the lengths allowed for it. The length checks compare iLength entries only
    ''' against the height stored in iHeight.
    ''' </summary>
    Structure HeightAndLenght
        Dim iHeight As Integer 'Принадлежность
        Dim iLength() As Integer
        Dim sVersion() As String
    End Structure

    ''' <summary>
    ''' Allowed connections grouped by height. Is_Connection_Possible searches every group and
    ''' ignores iHeight.
    ''' </summary>
    Structure ConnectionsAndHeight
        'Возможные подключения в соответствии с высотой
        Dim iHeight As Integer
        Dim sConnection() As String
    End Structure

    Structure FramesTypesAndColors
        Dim sFrame As String
        Dim sColors() As String
    End Structure
    Structure GrillesTypesAndColors
        Dim sGrille As String
        Dim sColors() As String
    End Structure

#End Region

#Region "Значения по умолчанию"
    ''' <summary>
    ''' One customer selection as passed to Calculate_All. A string member left as Nothing means
    ''' "not chosen", and the code builders then leave that part out.
    ''' </summary>
    Structure IN_PRODUCT_DESC       'Перечень возможностей заполнения характеристик товара клиентом (а)
        Dim sType As String
        Dim iHeight As Integer
        Dim iLength As Integer
        Dim sColor As String
        Dim sConnection As String
        Dim sVersion As String
        Dim sFeet As String
        Dim sFrame As String
        Dim sFrameColor As String
        Dim sGrille As String
        Dim sGrilleColor As String
        Dim sCorner As String
        Dim bNS As Boolean
        Dim sFeetColor As String        'Цвет ножек
        Dim bDBE As Boolean             'Наличие полоски
    End Structure
#End Region
#Region "Лотус конструкции и раскладки"
    ''' <summary>
    ''' Group and discount labels. The final steps copy them into the output, and Calculate_All uses
    ''' sGroup to choose the final pricing path.
    ''' </summary>
    Structure LOTUS_DESC                'Структура полей в Лотусе
        Dim sGroup As String
        Dim sDiscount As String
    End Structure
#End Region
    ''' <summary>
    ''' Result record filled step by step. Make_Search_Code fills sBaseCode, Make_Code fills sCode,
    ''' the initial step fills the base data, and each surcharge adds to both dBasePrice and dPrice.
    ''' </summary>
    Structure OUT_PRODUCT_DESC              'Результаты после расчета
        Dim sBaseCode As String             'Поисковый код
        Dim sBaseName As String             'Базовое наименование
        Dim dBasePrice As Double            'Базовая цена
        Dim dBasePower As Double            'Базовая мощность
        Dim dNValue As Double               'Значение n-показателя
        Dim sCode As String                  'Вновь созданный код
        Dim sName As String
        Dim sGroup As String
        Dim sDiscount As String
        Dim dPrice As Double                'Рассчитанная цена
        Dim dWeight As Double               'Вес изделия
        ''' <summary>
        ''' Built as text across all steps: a header of input data, numbered pricing lines, then a
        ''' separator and the total.
        ''' </summary>
        Dim sDesc As String                 'Описание каждого шага перерасчета 
        Dim sWarning As String
    End Structure

    ''' <summary>
    ''' Selectable body colour codes. The list ends with the entry "RAL...", which Val turns into 0,
    ''' so it falls outside every numeric surcharge range below.
    ''' </summary>
    Public RENDARIO_ALL_COLORS() As String = {"101", "102", "103", "104", "105", "106", "108", "109", "110", "111", "112", "113", "114", "115", "116", "117", "118", "119", "120", "121", "122", "123", "124", "125", "126", "128", "129", "130", "131", "132", "133", "134", "135", "136", "137", "138", "139", "140", "141", "142", "143", "144", "201", "202", "203", "204", "205", "206", "208", "209", "210", "211", "212", "213", "214", "215", "216", "217", "218", "219", "220", "221", "222", "223", "224", "225", "226", "228", "229", "230", "231", "232", "233", "234", "235", "236", "237", "238", "239", "240", "241", "242", "243", "244", "301", "302", "303", "304", "305", "306", "308", "309", "310", "311", "312", "313", "314", "315", "316", "317", "318", "319", "320", "321", "322", "323", "324", "325", "326", "328", "329", "330", "331", "332", "333", "334", "335", "336", "337", "338", "339", "340", "341", "342", "343", "344", "001", "002", "003", "004", "005", "006", "007", "008", "017", "018", "026", "028", "034", "035", "036", "037", "038", "039", "040", "041", "042", "043", "044", "045", "046", "048", "049", "050", "051", "052", "053", "RAL..."}
    ''' <summary>
    ''' Same codes as the body colour list with "Grey" added first. Val("Grey") is 0, so grey feet
    ''' never fall in a surcharge range.
    ''' </summary>
    Public RENDARIO_ALL_FEET_COLORS() As String = {"Grey", "101", "102", "103", "104", "105", "106", "108", "109", "110", "111", "112", "113", "114", "115", "116", "117", "118", "119", "120", "121", "122", "123", "124", "125", "126", "128", "129", "130", "131", "132", "133", "134", "135", "136", "137", "138", "139", "140", "141", "142", "143", "144", "201", "202", "203", "204", "205", "206", "208", "209", "210", "211", "212", "213", "214", "215", "216", "217", "218", "219", "220", "221", "222", "223", "224", "225", "226", "228", "229", "230", "231", "232", "233", "234", "235", "236", "237", "238", "239", "240", "241", "242", "243", "244", "301", "302", "303", "304", "305", "306", "308", "309", "310", "311", "312", "313", "314", "315", "316", "317", "318", "319", "320", "321", "322", "323", "324", "325", "326", "328", "329", "330", "331", "332", "333", "334", "335", "336", "337", "338", "339", "340", "341", "342", "343", "344", "001", "002", "003", "004", "005", "006", "007", "008", "017", "018", "026", "028", "034", "035", "036", "037", "038", "039", "040", "041", "042", "043", "044", "045", "046", "048", "049", "050", "051", "052", "053", "RAL..."}
    ''' <summary>
    ''' Grille colour list, limited to the 2xx codes plus "RAL...".
    ''' </summary>
    Public RENDARIO_ALL_GRILLES_COLORS() As String = {"201", "202", "203", "204", "205", "206", "208", "209", "210", "211", "212", "213", "214", "215", "216", "217", "218", "219", "220", "221", "222", "223", "224", "225", "226", "228", "229", "230", "231", "232", "233", "234", "235", "236", "237", "238", "239", "240", "241", "242", "243", "244", "RAL..."}
#Region "Константы"
    Public Const RENDARIO_LOW_GROUP As String = "Радиаторы RENDARIO"
    Public Const RENDARIO_TEMPO_GROUP As String = "Радиаторы Rendario - TEMPO"
    Public Const RENDARIO_DES_GROUP As String = "Дизайн-радиаторы RENDARIO"
    Public Const RENDARIO_UNIT_GROUP As String = "Тепловентиляторы Rendario"
    Public Const RENDARIO_DES_NAME As String = "Дизайн-радиатор Rendario "
    Public Const RENDARIO_STAR As String = "*"
    ''' <summary>
    ''' Used as a Format pattern, so numbers are zero-padded to at least three digits, for example
    ''' Format(40, "000") gives "040".
    ''' </summary>
    Public Const RENDARIO_000 As String = "000"
    Public Const RENDARIO_0 As String = "0"
    Public Const RENDARIO_1 As String = "1"
    ''' <summary>
    ''' Format pattern for money in the description, with two decimals, for example 12.3 prints as
    ''' "12.30".
    ''' </summary>
    Public Const RENDARIO_ROUND As String = "0.00"
    Public Const RENDARIO_DOT As String = "."
    Public Const RENDARIO_SLASH As String = "/"
    Public Const RENDARIO_SINGLE As String = "Single"
    Public Const RENDARIO_DOUBLE As String = "Double"
    Public Const RENDARIO_STANDARD As String = "Standard"
    Public Const RENDARIO_LOW_DISCOUNT_GROUP As String = "Радиаторы RENDARIO"
    Public Const RENDARIO_TEMPO_DISCOUNT_GROUP As String = "Радиаторы RENDARIO TEMPO"
    Public Const RENDARIO_DES_DISCOUNT_GROUP As String = "Дизайн-радиаторы RENDARIO"
    ''' <summary>
    ''' Printed between the input header and the numbered pricing lines.
    ''' </summary>
    Public Const CALC_METHOD As String = vbCrLf & "Алгоритм расчета..." & vbCrLf
    Public Const CALC_SOURCE_PRICE As String = "1) Цена прибора: "
    Public Const CALC_ROUND As String = "3) Округление до десятых." & vbCrLf
    Public Const CALC_LINE As String = "------------" & vbCrLf
    Public Const CALC_EURO As String = " €."
    Public Const CALC_TOTAL As String = "Итого: "
#End Region

    ''' <summary>
    ''' Catalogue data for the current product line; every lookup and code builder reads it, and no
    ''' shown member assigns it.
    ''' </summary>
    Public Info As PRODUCT_DESC
    ''' <summary>
    ''' Its sGroup selects the pricing path in Calculate_All, and both fields are copied into the
    ''' output by the final steps.
    ''' </summary>
    Public LotusInfo As LOTUS_DESC

    ''' <summary>
    ''' The base version only pumps pending window messages; overrides can do their own set-up.
    ''' </summary>
    Public Overridable Sub Initialize()
        System.Windows.Forms.Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Base version has no standard frame and returns Nothing; meant to be overridden.
    ''' </summary>
    Public Overridable Function StandartFrameForGrille(ByRef sGrille As String) As String
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first allowed length that is at least iLength, for the first height entry equal
    ''' to iHeight that has one. It gives the closest length only if lengths are stored in ascending
    ''' order. Example: lengths {40, 50, 60} and a request of 45 return 50, while a request of 70
    ''' falls through.
    ''' </summary>
    Public Function Find_Max_Closer_Length(ByRef iHeight As Integer, ByRef iLength As Integer) As Integer
        Dim iType, iHeig, iLeng As Integer
        For iType = 0 To UBound(Info.uDimensionType)
            For iHeig = 0 To UBound(Info.uDimensionType(iType).uHeight)
                ' If this height has no length large enough, the search goes on in later types
                ' that list the same height.
                If Info.uDimensionType(iType).uHeight(iHeig).iHeight = iHeight Then
                    For iLeng = 0 To UBound(Info.uDimensionType(iType).uHeight(iHeig).iLength)
                        If Info.uDimensionType(iType).uHeight(iHeig).iLength(iLeng) >= iLength Then
                            Return Info.uDimensionType(iType).uHeight(iHeig).iLength(iLeng)
                        End If
                    Next
                End If
            Next
        Next
        ' Zero means no listed length for this height reaches the request, or the height is not
        ' listed.
        Return 0
    End Function

    ''' <summary>
    ''' Exact-match counterpart of Find_Max_Closer_Length. It is True if any type lists this height
    ''' with exactly this length.
    ''' </summary>
    Public Function Is_Length_Standart(ByRef iHeight As Integer, ByRef iLength As Integer) As Boolean
        Dim iType, iHeig, iLeng As Integer
        For iType = 0 To UBound(Info.uDimensionType)
            For iHeig = 0 To UBound(Info.uDimensionType(iType).uHeight)
                If Info.uDimensionType(iType).uHeight(iHeig).iHeight = iHeight Then
                    For iLeng = 0 To UBound(Info.uDimensionType(iType).uHeight(iHeig).iLength)
                        If Info.uDimensionType(iType).uHeight(iHeig).iLength(iLeng) = iLength Then
                            Return True
                        End If
                    Next
                End If
            Next
        Next
        Return False
    End Function
    ''' <summary>
    ''' Accepts a feet colour when nothing was chosen, when the catalogue gives no feet colour list,
    ''' or when the value is in that list.
    ''' </summary>
    Public Function Is_Feet_Color_Possible(ByRef sFeetColor As String) As Boolean
        Dim iColor As Integer
        ' Comparing a String to Nothing in VB is also true for an empty string, so "" is accepted
        ' too.
        If sFeetColor = Nothing Then Return True
        If IsNothing(Info.sFeetColor) Then Return True
        For iColor = 0 To Info.sFeetColor.GetUpperBound(0)
            If Info.sFeetColor(iColor) = sFeetColor Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Unlike the feet check, a Nothing colour is rejected unless the catalogue list is itself
    ''' Nothing or holds a Nothing entry.
    ''' </summary>
    Public Function Is_Color_Possible(ByRef sColor As String) As Boolean
        Dim iColor As Integer
        If IsNothing(Info.sColor) Then Return True
        For iColor = 0 To Info.sColor.GetUpperBound(0)
            If Info.sColor(iColor) = sColor Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Accepts a connection found in any height group, so it does not check that it fits the chosen
    ''' height.
    ''' </summary>
    Public Function Is_Connection_Possible(ByRef sConn As String) As Boolean
        Dim iCon, iConLen As Integer
        If IsNothing(Info.sConnection) Then Return True
        If sConn = Nothing Then Return True
        For iCon = 0 To Info.sConnection.GetUpperBound(0)
            For iConLen = 0 To Info.sConnection(iCon).sConnection.GetUpperBound(0)
                If Info.sConnection(iCon).sConnection(iConLen) = sConn Then
                    Return True
                End If
            Next
        Next
        Return False

    End Function

    ''' <summary>
    ''' Adds the non-standard make surcharge only when bNS is set. The code looked up is "JHL." plus
    ''' the type plus "/NS". A failed lookup returns False and leaves the output untouched, while an
    ''' unset flag returns True with no change.
    ''' </summary>
    Public Function Calculate_NS(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim bNS As Boolean
        Dim sCode, sName As String
        Dim dSurcharge As Double
        If uIn.bNS = True Then
            'Провеяем код Нестандартного изготовления
            sCode = "JHL." & uIn.sType & "/NS"
            sName = Nothing
            ' GetJHLCodes must succeed before sName and dSurcharge are used for the price and the
            ' description line.
            bNS = GetJHLCodes(sCode, sName, dSurcharge)
            If bNS = True Then
                uOut.dBasePrice += dSurcharge
                uOut.dPrice += dSurcharge
                ' Each surcharge line takes the current step number, and the counter then moves on
                ' so the next line is numbered in order.
                sName = iNum.ToString & ") " & sName & ": " & Format(dSurcharge, RENDARIO_ROUND) & " €." & vbCrLf
                uOut.sDesc = uOut.sDesc & sName
                iNum += 1
            Else
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds the "JHL.OTHERCOLOR" surcharge for body colours 101 to 133. Other colours, and values
    ''' Val reads as 0 such as "RAL...", return True with no charge.
    ''' </summary>
    Public Function Calculate_10x(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim iColor As Integer
        Dim bGetData As Boolean
        Dim sName As String
        Dim dSurcharge As Double
        ' Val turns the leading digits of the code into a number, for example "105" gives 105 and
        ' "017" gives 17.
        iColor = Val(uIn.sColor)
        If ((iColor >= 101) AndAlso (iColor <= 133)) Then
            sName = Nothing
            bGetData = GetJHLCodes("JHL.OTHERCOLOR", sName, dSurcharge)
            If bGetData = True Then
                uOut.dBasePrice += dSurcharge
                uOut.dPrice += dSurcharge
                sName = iNum.ToString & ") " & sName & ": " & Format(dSurcharge, RENDARIO_ROUND) & " €." & vbCrLf
                uOut.sDesc = uOut.sDesc & sName
                iNum += 1
            Else
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same as Calculate_10x but for colours 201 to 233 or 301 to 333. Codes such as 240 or 344 get
    ''' no surcharge here.
    ''' </summary>
    Public Function Calculate_20x_30x(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim iColor, is20, is30 As Integer
        Dim bGetData As Boolean
        Dim sName As String
        Dim dSurcharge As Double
        iColor = Val(uIn.sColor)
        If ((iColor >= 201) AndAlso (iColor <= 233)) Then is20 = 1 Else is20 = 0
        If ((iColor >= 301) AndAlso (iColor <= 333)) Then is30 = 1 Else is30 = 0
        ' is20 and is30 are each 0 or 1, so the bitwise Or is 1 when either range matched.
        If ((is20 Or is30) = 1) Then
            sName = Nothing
            bGetData = GetJHLCodes("JHL.OTHERCOLOR", sName, dSurcharge)
            If bGetData = True Then
                uOut.dBasePrice += dSurcharge
                uOut.dPrice += dSurcharge
                sName = iNum.ToString & ") " & sName & ": " & Format(dSurcharge, RENDARIO_ROUND) & " €." & vbCrLf
                uOut.sDesc = uOut.sDesc & sName
                iNum += 1
            Else
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Charges "JHL.OTHERFEETCOLOR" when the feet colour differs from the body colour and lies in
    ''' 201–233 or 301–333. Example: body "105" with feet "205" adds the charge, while feet "205" on
    ''' a "205" body does not.
    ''' </summary>
    Public Function Calculate_20x_30x_Feets(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim iColor, iFeetColor As Integer
        Dim is20, is30 As Integer
        Dim bGetData As Boolean
        Dim sName As String
        Dim dSurcharge As Double
        iColor = Val(uIn.sColor)
        iFeetColor = Val(uIn.sFeetColor)
        ' Compares numeric values, so two codes Val reads as 0, such as "Grey" and "RAL...", count
        ' as equal and add no charge.
        If iColor = iFeetColor Then Return True
        If ((iFeetColor >= 201) AndAlso (iFeetColor <= 233)) Then is20 = 1 Else is20 = 0
        If ((iFeetColor >= 301) AndAlso (iFeetColor <= 333)) Then is30 = 1 Else is30 = 0
        If ((is20 Or is30) = 1) Then
            sName = Nothing
            bGetData = GetJHLCodes("JHL.OTHERFEETCOLOR", sName, dSurcharge)
            If bGetData = True Then
                uOut.dBasePrice += dSurcharge
                uOut.dPrice += dSurcharge
                sName = iNum.ToString & ") " & sName & ": " & Format(dSurcharge, RENDARIO_ROUND) & " €." & vbCrLf
                uOut.sDesc = uOut.sDesc & sName
                iNum += 1
            Else
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' General form of the helpers above for any code passed in. The price, the description and
    ''' iNum change only when the lookup succeeds.
    ''' </summary>
    Public Function Calculate_Surcharge(ByVal sCode As String, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim sName As String
        Dim dSurcharge As Double
        Dim bNS As Boolean
        sName = Nothing
        bNS = GetJHLCodes(sCode, sName, dSurcharge)
        If bNS = True Then
            uOut.dBasePrice += dSurcharge
            uOut.dPrice += dSurcharge
            sName = iNum.ToString & ") " & sName & ": " & Format(dSurcharge, RENDARIO_ROUND) & " €." & vbCrLf
            uOut.sDesc = uOut.sDesc & sName
            iNum += 1
        Else
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the input header, replacing any earlier description text, then loads the base item
    ''' found by uOut.sBaseCode. That means Make_Search_Code must have run first. It fails when the
    ''' lookup yields no name; by then the header has already been written.
    ''' </summary>
    Public Function Calculate_Design_Initial_Steps(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim sDesc As String
        Dim uData As DBFields
        uOut.sDesc = "Исходные данные..." & vbCrLf
        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        If uIn.sType <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        End If
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & uIn.iHeight & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина прибора: " & uIn.iLength & vbCrLf
        If uIn.sVersion <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Исполнение: " & uIn.sVersion & vbCrLf
        End If

        If uIn.sColor <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
            ' The standard/non-standard label uses the same test as the 0/1 digit in the codes, so
            ' the description and the code agree.
            If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
                uOut.sDesc = uOut.sDesc & "стандартный"
            Else
                uOut.sDesc = uOut.sDesc & "нестандартный"
            End If
            uOut.sDesc = uOut.sDesc & vbCrLf
        End If
        If uIn.sConnection <> Nothing Then
            uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection & vbCrLf
        End If

        uOut.sDesc = uOut.sDesc & CALC_METHOD
        ' The lookup result decides success: an empty name stops the whole calculation.
        uData = FindAccessDBCode(uOut.sBaseCode)
        If uData.sName = Nothing Then
            Return False
        End If
        uOut.sBaseName = uData.sName
        ' dBasePrice starts from the lookup's dPrice, while the running dPrice starts from
        ' dFullPrice. Every surcharge is then added to both.
        uOut.dBasePrice = uData.dPrice
        uOut.dPrice = uData.dFullPrice
        uOut.dBasePower = uData.dPower
        uOut.dNValue = uData.dNValue
        uOut.dWeight = uData.dWeight
        sDesc = CALC_SOURCE_PRICE & FormatNumber(uData.dFullPrice, 2, TriState.True) & " €." & vbCrLf
        uOut.sDesc = uOut.sDesc & sDesc
        ' Step 1 is the source price line just written, so later surcharge lines start at 2.
        iNum = 2
        Return True
    End Function

    ''' <summary>
    ''' Final step for the design group. It rounds without adding colour surcharges and builds the
    ''' name from the full name, the type when it contains Single or Double, and any non-Standard
    ''' version.
    ''' </summary>
    Public Sub Calculate_Design_Final_Steps(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer)
        ' Rounds to tenths with halves away from zero, for example 12.25 becomes 12.3 instead of
        ' the banker's 12.2.
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & iNum.ToString & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        uOut.sName = Info.sFullName
        If (uIn.sType <> Nothing) Then
            If (uIn.sType.Contains(RENDARIO_SINGLE) Or uIn.sType.Contains(RENDARIO_DOUBLE)) = True Then
                uOut.sName = uOut.sName & Space(1) & uIn.sType
            End If
        End If
        If (uIn.sVersion <> Nothing) Then
            If (uIn.sVersion <> RENDARIO_STANDARD) Then
                uOut.sName = uOut.sName & Space(1) & uIn.sVersion
            End If
        End If
    End Sub
    ''' <summary>
    ''' Final step for the standard group. It first adds the 20x/30x colour surcharge, so rounding
    ''' sees the full price; a failed lookup aborts before rounding. Unlike the design step, the
    ''' type is never added to the name.
    ''' </summary>
    Public Function Calculate_Low_Final_Steps(ByRef uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC, ByRef iNum As Integer) As Boolean
        Dim bResult As Boolean
        bResult = Calculate_20x_30x(uIn, uOut, iNum)
        If bResult = False Then Return False
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        ' The rounding line takes the current counter, so its number follows however many
        ' surcharge lines came before.
        uOut.sDesc = uOut.sDesc & iNum.ToString & ") Округление до десятых." & vbCrLf
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount
        uOut.sName = Info.sFullName
        If uIn.sVersion <> Nothing AndAlso uIn.sVersion <> RENDARIO_STANDARD Then
            uOut.sName = uOut.sName & Space(1) & uIn.sVersion
        End If
        Return True
    End Function

    ''' <summary>
    ''' The order matters: both codes first, because the initial step looks up sBaseCode and prints
    ''' sCode. The group then selects the final step. Any other group, such as the TEMPO or
    ''' fan-heater labels, returns False in this base version.
    ''' </summary>
    Public Overridable Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)
        Dim iNum As Integer = 1
        If Calculate_Design_Initial_Steps(uIn, uOut, iNum) = False Then Return False
        Select Case LotusInfo.sGroup
            Case RENDARIO_DES_GROUP
                Calculate_Design_Final_Steps(uIn, uOut, iNum)
            Case RENDARIO_LOW_GROUP
                If Calculate_Low_Final_Steps(uIn, uOut, iNum) = False Then Return False
            Case Else
                Return False
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Builds the article code as prefix, standard-colour digit, ".", height, length, optional
    ''' type, "." and colour, "/" and connection, then suffix. Example: prefix "AB*", version
    ''' "Standard", standard colour "101", height 300, length 40, type "Single", connection "L" and
    ''' an empty suffix give "ABS0.300040.101/L".
    ''' </summary>
    Public Overridable Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String
        sCode = Info.sPrefix
        ' A "*" in the prefix is replaced by the first letter of the version, or of the type when
        ' no version was chosen.
        If sCode.Contains(RENDARIO_STAR) Then
            If uIn.sVersion <> Nothing Then
                sCode = Replace(sCode, RENDARIO_STAR, Left(uIn.sVersion, 1))
            Else
                sCode = Replace(sCode, RENDARIO_STAR, Left(uIn.sType, 1))
            End If
        End If
        ' Digit 0 marks a standard colour or no colour, and 1 marks any colour outside
        ' sStandartColors.
        If uIn.sColor <> Nothing Then
            If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
                sCode = sCode & RENDARIO_0
            Else
                sCode = sCode & RENDARIO_1
            End If
        Else
            sCode = sCode & RENDARIO_0
        End If
        ' Heights and lengths under 1000 give three digits each, so 300 and 40 become "300040".
        ' Larger values give more digits.
        sCode = sCode & RENDARIO_DOT & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        ' Types containing Single or Double are not written into the code; other types are
        ' appended straight after the length.
        If ((uIn.sType <> Nothing) AndAlso ((uIn.sType.Contains(RENDARIO_SINGLE) OrElse uIn.sType.Contains(RENDARIO_DOUBLE)) = False)) Then
            sCode = sCode & uIn.sType
        End If
        If uIn.sColor <> Nothing Then
            sCode = sCode & RENDARIO_DOT & uIn.sColor
        End If
        If uIn.sConnection <> Nothing Then
            sCode = sCode & RENDARIO_SLASH & uIn.sConnection
        End If
        sCode = sCode & Info.sSuffix

        Return sCode
    End Function

    ''' <summary>
    ''' Same steps as Make_Code but without the colour and connection parts. This lets every colour
    ''' and connection of one size share a search code. Example: the Make_Code case gives
    ''' "ABS0.300040".
    ''' </summary>
    Public Overridable Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String
        ' sSearchPrefix, when set, replaces sPrefix so that the lookup can use a different article
        ' from the printed one.
        If Info.sSearchPrefix = Nothing Then
            sCode = Info.sPrefix
        Else
            sCode = Info.sSearchPrefix
        End If
        If sCode.Contains(RENDARIO_STAR) Then
            If uIn.sVersion <> Nothing Then
                sCode = Replace(sCode, RENDARIO_STAR, Left(uIn.sVersion, 1))
            Else
                sCode = Replace(sCode, RENDARIO_STAR, Left(uIn.sType, 1))
            End If
        End If
        If uIn.sColor <> Nothing Then
            If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
                sCode = sCode & RENDARIO_0
            Else
                sCode = sCode & RENDARIO_1
            End If
        Else
            sCode = sCode & RENDARIO_0
        End If
        sCode = sCode & RENDARIO_DOT & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        If ((uIn.sType <> Nothing) AndAlso ((uIn.sType.Contains(RENDARIO_SINGLE) OrElse uIn.sType.Contains(RENDARIO_DOUBLE)) = False)) Then
            sCode = sCode & uIn.sType
        End If
        ' The suffix is still appended so the search code matches the catalogue entry for this
        ' variant.
        sCode = sCode & Info.sSuffix
        Return sCode
    End Function

End Class
