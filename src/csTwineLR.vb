''' <summary>
''' Sets up a radiator model with two dimension types, LRW and LRF, each offering heights 50 and 90,
''' two versions and per-height length lists. One connection list is shared by both heights.
''' Make_Code builds the full article from the version digit, height, length, colour, type, a
''' version code and the first three characters of the chosen connection. Make_Search_Code stops
''' after the type, which it places directly after the length, so the search code is not a leading
''' part of the full code.
''' </summary>
Public Class csTwineLR
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Twine LR"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "TWIW"
        Info.bVersion = True

        'возможные цвета
        Info.sColor = RENDARIO_ALL_COLORS
        'cтандартные цвета изделия
        Info.sStandartColors = RENDARIO_ALL_COLORS

        'размеры
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = "LRW"
        Info.uDimensionType(1).sType = "LRF"
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 90
        ReDim Info.uDimensionType(1).uHeight(1)
        Info.uDimensionType(1).uHeight(0).iHeight = 50
        Info.uDimensionType(1).uHeight(1).iHeight = 90

        'см авиалинии
        ReDim Info.sConnection(1)
        Info.sConnection(0).iHeight = 50
        Info.sConnection(1).iHeight = 90
        ' Each entry starts with a three-character code followed by a description, and Make_Code
        ' keeps only those first three characters.
        Info.sConnection(0).sConnection = New String() {"110 (медь Ø 10/1)", "112 (медь Ø 12/1)", "114 (медь Ø 14/1)", _
                                                        "115 (медь Ø 15/1)", "116 (медь Ø 16/1)", "118 (медь Ø 18/1)", _
                                                        "212 (пл./т Ø 12/2)", "214 (пл./т Ø 14/2)", "219 (пл./т Ø 16/1.5)", _
                                                        "216 (пл./т Ø 16/2)", "217 (пл./т Ø 17/2)", "218 (пл./т Ø 18/2)", _
                                                        "314 (м/п Ø 14/2)", "316 (м/п Ø 16/2)", "326 (м/п Ø 16/2.2)", _
                                                        "318 (м/п Ø 18/2)", "501 (ст./т Ø 1/2"")", "504 (ст./т Ø 3/8"")"}
        ' Arrays are reference types, so this shares one array between both heights rather than
        ' copying it; editing either list changes both.
        Info.sConnection(1).sConnection = Info.sConnection(0).sConnection

        ' The index is the height position, 0 or 1, and is applied to both dimension types
        ' together.
        For i1 As Integer = 0 To 1
            Info.uDimensionType(0).uHeight(i1).sVersion = New String() {"Stainless Steel", "Aluminium"}
            Info.uDimensionType(1).uHeight(i1).sVersion = New String() {"Stainless Steel", "Aluminium"}
        Next

        Info.uDimensionType(0).uHeight(0).iLength = New Integer() {45, 81, 99, 117, 135}
        Info.uDimensionType(0).uHeight(1).iLength = New Integer() {45, 63, 81, 99, 117}
        Info.uDimensionType(1).uHeight(0).iLength = New Integer() {45, 81, 99, 117, 135}
        Info.uDimensionType(1).uHeight(1).iLength = New Integer() {45, 63, 81, 99, 117}


        'Lotus inf о этом изделии
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

#Region "Генерируемое код по входным данным"

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        'TWIW.xxx.xxx.xxx.xxx/ВВВ/135/016/СС/012/45
        Make_Code = Info.sPrefix

        If uIn.sVersion = "Aluminium" Then
            Make_Code = Make_Code & "0"
        Else
            Make_Code = Make_Code & "1"
        End If

        Make_Code = Make_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & "." & uIn.sColor
        ' In the full code, the type sits between the colour and the version code.
        Make_Code = Make_Code & "/" & uIn.sType
        If uIn.sVersion = "Aluminium" Then
            Make_Code = Make_Code & "/016"
        Else
            Make_Code = Make_Code & "/012"
        End If
        ' Left takes the leading three characters, so 110 (медь Ø 10/1) contributes 110; a value
        ' shorter than three characters is used whole.
        Make_Code = Make_Code & "/" & Left(uIn.sConnection, 3)
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        'TWIW.xxx.xxx.xxx.xxx/LRF
        Make_Search_Code = Info.sPrefix

        If uIn.sVersion = "Aluminium" Then
            Make_Search_Code = Make_Search_Code & "0"
        Else
            Make_Search_Code = Make_Search_Code & "1"
        End If

        Make_Search_Code = Make_Search_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
        ' Adding the type right after the height and length gives two configurations that differ
        ' only in type different search codes.
        Make_Search_Code = Make_Search_Code & "/" & uIn.sType
    End Function

#End Region

End Class
