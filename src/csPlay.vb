''' <summary>
''' Describes one radiator model and prices it. Initialize fills the shared catalogue tables:
''' colours, the standard colour, heights with their connections, and types with heights and
''' lengths. Make_Search_Code builds the base article code, and Make_Code extends the same steps
''' with a colour suffix and the connection. Calculate_All uses both codes: the full code goes into
''' the description, and the base code is looked up in the database for price, power and weight. It
''' then adds a valve surcharge for non-L/R connections and rounds the price. Initialize must run
''' first, because every other method reads Info.
''' </summary>
Public Class csPlay
    Inherits csRendario

    Public Sub New()
    End Sub

    Public Overrides Sub Initialize()
        ' Общее
        Info = New PRODUCT_DESC
        ' LotusInfo is created here with Info, and Calculate_All copies its group and discount
        ' into the output.
        LotusInfo = New LOTUS_DESC

        ' Общее
        Info.sName = "Play"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        ' The prefix begins every code that both builders produce.
        Info.sPrefix = "PLAW"

        ' Цвета
        Info.sColor = New String() {"White", "Black", "Boy", "Girl", "Piano"}

        ' Стандартные цвета
        Info.sStandartColors = New String() {"White"}

        ' Высоты и подключения
        ReDim Info.sConnection(2)
        ' These three heights match the uHeight list below, and each height gets the same sixteen
        ' connection codes.
        Info.sConnection(0).iHeight = 35
        Info.sConnection(1).iHeight = 50
        Info.sConnection(2).iHeight = 65
        For i As Integer = 0 To 2
            With Info.sConnection(i)
                ' Only "L" and "R" count as standard in Calculate_All; every other code adds the
                ' valve surcharge.
                .sConnection = New String() {"L", "R", "FL/TPB", "FR/TPB", "WL/TPB", "WR/TPB", _
                                             "FL/TPS", "FR/TPS", "WL/TPS", "WR/TPS", _
                                             "FL/TPO", "FR/TPO", "WL/TPO", "WR/TPO", _
                                             "WL/TIB", "WR/TIB"}
            End With
        Next

        ' Типы
        ReDim Info.uDimensionType(5)
        Info.uDimensionType(0).sType = "10"
        Info.uDimensionType(1).sType = "11"
        Info.uDimensionType(2).sType = "15"
        Info.uDimensionType(3).sType = "16"
        Info.uDimensionType(4).sType = "20"
        Info.uDimensionType(5).sType = "21"

        ' Every type gets the same three heights and four lengths, so the grid holds 6 × 3 × 4 =
        ' 72 size combinations.
        For i As Integer = 0 To 5
            ' высоты
            ReDim Info.uDimensionType(i).uHeight(2)
            Info.uDimensionType(i).uHeight(0).iHeight = 35
            Info.uDimensionType(i).uHeight(1).iHeight = 50
            Info.uDimensionType(i).uHeight(2).iHeight = 65

            ' длины
            For j As Integer = 0 To 2
                ' ReDim with upper bound 3 gives four slots, indices 0 to 3.
                ReDim Info.uDimensionType(i).uHeight(j).iLength(3)
                Info.uDimensionType(i).uHeight(j).iLength(0) = 60
                Info.uDimensionType(i).uHeight(j).iLength(1) = 80
                Info.uDimensionType(i).uHeight(j).iLength(2) = 100
                Info.uDimensionType(i).uHeight(j).iLength(3) = 120
            Next
        Next

        ' Информация для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"
    End Sub

    ' Создание полного кода
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' For White, type "10" and connection "L", the code is PLAW, then 0 (White is standard), a
        ' dot, the formatted height and length, 10, .WHI and /L.
        Dim sCode As String

        ' Префикс
        sCode = Info.sPrefix

        ' Цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then sCode = sCode & "0" Else sCode = sCode & "1"

        ' Высота
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)

        ' Длина
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        ' Тип
        sCode = sCode & uIn.sType

        ' Цвет
        Select Case uIn.sColor
            ' A colour not listed here adds no suffix, so the code runs straight on to "/" and the
            ' connection.
            Case "White"
                sCode = sCode & ".WHI"
            Case "Black"
                sCode = sCode & ".BLA"
            Case "Boy"
                sCode = sCode & ".BOY"
            Case "Girl"
                sCode = sCode & ".GIR"
            Case "Piano"
                sCode = sCode & ".PIA"
        End Select

        ' Подключение
        sCode = sCode & "/" & uIn.sConnection

        Return sCode
    End Function

    ' Создание начала кода
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        ' Repeats Make_Code's first steps and stops before the colour suffix, so colour enters
        ' only through the 0/1 flag. The two builders must stay in step.
        Dim sCode As String

        ' Префикс
        sCode = Info.sPrefix

        ' Цвет
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then sCode = sCode & "0" Else sCode = sCode & "1"

        ' Высота
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)

        ' Длина
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        ' Тип
        sCode = sCode & uIn.sType

        Return sCode
    End Function

    ' Расчет всего одной функцией
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        Dim nPriceNumber As Integer
        Dim uAccessItem As modDBs.DBFields

        ' Расчет полного кода и запись всех исходных данных
        uOut.sCode = Make_Code(uIn)
        ' sDesc is rebuilt from scratch, so any earlier text in uOut is replaced.
        uOut.sDesc = "Исходные данные..." & vbCrLf

        uOut.sDesc = uOut.sDesc & "Код: " & uOut.sCode & vbCrLf
        uOut.sDesc = uOut.sDesc & "Наименование: " & Info.sName & vbCrLf
        uOut.sDesc = uOut.sDesc & "Тип прибора: " & uIn.sType & vbCrLf
        uOut.sDesc = uOut.sDesc & "Высота прибора: " & CStr(uIn.iHeight) & vbCrLf
        uOut.sDesc = uOut.sDesc & "Длина прибора: " & CStr(uIn.iLength) & vbCrLf

        uOut.sDesc = uOut.sDesc & "Цвет: " & uIn.sColor & ", "
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            uOut.sDesc = uOut.sDesc & "стандартный"
        Else
            uOut.sDesc = uOut.sDesc & "нестандартный"
        End If
        uOut.sDesc = uOut.sDesc & vbCrLf

        ' Подключение
        uOut.sDesc = uOut.sDesc & "Подключение: " & uIn.sConnection
        Select Case uIn.sConnection
            ' Only the two plain side connections are standard; everything else is described as
            ' having a thermostatic regulator.
            Case "L", "R"
                uOut.sDesc = uOut.sDesc & ", стандартное"
            Case Else
                uOut.sDesc = uOut.sDesc & ", нестандартное, c терморегулятором"
        End Select
        uOut.sDesc = uOut.sDesc & vbCrLf

        ' Расчет цены, мощности, объема
        uOut.sDesc = uOut.sDesc & CALC_METHOD

        uOut.sBaseCode = Make_Search_Code(uIn)
        uAccessItem = modDBs.FindAccessDBCode(uOut.sBaseCode)
        ' A missing record returns False. By then uOut already holds the codes and description but
        ' no prices. In VB an empty string also compares equal to Nothing.
        If uAccessItem.sName = Nothing Then Return False
        uOut.sBaseName = uAccessItem.sName
        uOut.dBasePrice = uAccessItem.dPrice
        ' dPrice starts from the database full price, and any surcharge builds on it.
        uOut.dPrice = uAccessItem.dFullPrice
        uOut.dBasePower = uAccessItem.dPower
        uOut.dNValue = uAccessItem.dNValue
        uOut.dWeight = uAccessItem.dWeight

        uOut.sDesc = uOut.sDesc & CALC_SOURCE_PRICE & Format(uAccessItem.dFullPrice, RENDARIO_ROUND) & " €." & vbCrLf

        ' Доплаты
        nPriceNumber = 2
        If uIn.sConnection <> "L" And uIn.sConnection <> "R" Then
            If Not Calculate_Surcharge("JHL.PLAY_VALVES", uOut, nPriceNumber) Then Return False
        End If

        ' Округление
        uOut.dPrice = Math.Round(uOut.dPrice, 1, MidpointRounding.AwayFromZero)
        uOut.sDesc = uOut.sDesc & nPriceNumber.ToString & ") Округление до десятых." & vbCrLf

        ' Общая стоимость
        uOut.sDesc = uOut.sDesc & CALC_LINE
        uOut.sDesc = uOut.sDesc & CALC_TOTAL & Format(uOut.dPrice, RENDARIO_ROUND) & CALC_EURO

        ' Name, group and discount are filled only on the successful path.
        uOut.sName = Info.sFullName
        uOut.sGroup = LotusInfo.sGroup
        uOut.sDiscount = LotusInfo.sDiscount

        Return True
    End Function
End Class
