''' <summary>
''' Describes a Rendario product in two pipe variants that can be ordered with or without a
''' radiator. It uses one height, five lengths and three colours. Initialize stores the version
''' names on each height entry. Both code builders read the second name back to decide on the "/RAD"
''' suffix, so its position in that array matters.
''' </summary>
Public Class csBRMW
    Inherits csRendario

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Briza Metal Wall"
        Info.sFullName = "Rendario " + Info.sName
        Info.sPrefix = "BRMW"

        ' bVersion is switched on, and each height entry below gets a two-item sVersion list.
        Info.bVersion = True
        Info.sColor = New String(2) {"001", "101", "133"}
        Info.sStandartColors = New String(1) {"001", "133"}

        'Размеры.........................................................................
        ReDim Info.uDimensionType(1)

        Info.uDimensionType(0).sType = "2-Pipe"
        Info.uDimensionType(1).sType = "4-Pipe"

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
            ' Index 1, "+ Radiator", is the choice that adds "/RAD" to both codes. Index 0 adds
            ' nothing.
            Info.uDimensionType(i).uHeight(0).sVersion = New String(1) _
            {"W/O Radiator", "+ Radiator"}
        Next

        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"

    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String = Info.sPrefix + "0"

        sCode = sCode + "." + Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode + Format(uIn.iLength, RENDARIO_000)
        sCode = sCode + "00"
        sCode = sCode + "." + uIn.sColor
        If uIn.sType = Info.uDimensionType(1).sType Then sCode += "/4"
        ' The check reads the version list of type 0 even for 4-Pipe input. This works because the
        ' loop gives both types identical lists.
        If uIn.sVersion = Info.uDimensionType(0).uHeight(0).sVersion(1) _
        Then sCode += "/RAD"

        Make_Code = sCode
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) _
    As String
        ' The search code matches Make_Code but leaves out the colour segment. It keeps "/4"
        ' before "/RAD", e.g. a 4-Pipe order with a radiator ends in "00/4/RAD".
        Dim sCode As String = Info.sPrefix + "0"

        sCode = sCode + "." + Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode + Format(uIn.iLength, RENDARIO_000)
        sCode = sCode + "00"
        If uIn.sType = Info.uDimensionType(1).sType Then sCode += "/4"
        If uIn.sVersion = Info.uDimensionType(0).uHeight(0).sVersion(1) _
        Then sCode += "/RAD"

        Make_Search_Code = sCode
    End Function
End Class
