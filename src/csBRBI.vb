''' <summary>
''' Describes one Rendario product in two pipe variants with a single height, five lengths and three
''' colours. It turns a chosen variant into an order code and a colour-free search code. Both codes
''' share the same height, length and "00" block, and they add "/4" for the 4-Pipe variant.
''' </summary>
Public Class csBRBI
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Briza Build-In"
        Info.sFullName = "Rendario " + Info.sName
        Info.sPrefix = "BRBI"

        ' sColor lists all three colour codes, and sStandartColors holds two of them.
        Info.sColor = New String(2) {"001", "101", "133"}
        Info.sStandartColors = New String(1) {"001", "133"}

        'Размеры.........................................................................
        ReDim Info.uDimensionType(1)

        Info.uDimensionType(0).sType = "2-Pipe"
        Info.uDimensionType(1).sType = "4-Pipe"

        ' Both pipe variants get the same height, 65, and the same five lengths, so the variants
        ' differ only by the "/4" that the code builders add.
        For i As Integer = 0 To 1
            'Тип 1....................................................
            ReDim Info.uDimensionType(i).uHeight(0)
            Info.uDimensionType(i).uHeight(0).iHeight = 65

            ReDim Info.uDimensionType(i).uHeight(0).iLength(4)
            Info.uDimensionType(i).uHeight(0).iLength(0) = 70
            Info.uDimensionType(i).uHeight(0).iLength(1) = 90
            Info.uDimensionType(i).uHeight(0).iLength(2) = 110
            Info.uDimensionType(i).uHeight(0).iLength(3) = 130
            Info.uDimensionType(i).uHeight(0).iLength(4) = 150
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    ''' <summary>
    ''' The order code is built as prefix, "0", a dot, the height and the length each formatted with
    ''' RENDARIO_000, "00", then a dot and the colour.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String = Info.sPrefix + "0"

        sCode = sCode + "." + Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode + Format(uIn.iLength, RENDARIO_000)
        sCode = sCode + "00"
        sCode = sCode + "." + uIn.sColor
        ' The check compares against the second dimension type, "4-Pipe". Any other sType,
        ' including "2-Pipe", leaves the code without a suffix.
        If uIn.sType = Info.uDimensionType(1).sType Then sCode += "/4"

        Make_Code = sCode
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) _
    As String
        ' The search code is the order code without the "." and colour segment, so every colour of
        ' one size and variant maps to the same search code.
        Dim sCode As String = Info.sPrefix + "0"

        sCode = sCode + "." + Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode + Format(uIn.iLength, RENDARIO_000)
        sCode = sCode + "00"
        If uIn.sType = Info.uDimensionType(1).sType Then sCode += "/4"

        Make_Search_Code = sCode
    End Function
End Class
