''' <summary>
''' Describes a model with two dimension types, "LRW" and "LRF", each having heights 50 and 90 in
''' two material versions, plus a connection list per height, and builds article codes from a chosen
''' combination. Initialize must run before either code builder, since both read sPrefix from Info.
''' Unlike Make_Code, the search code keeps the type but leaves out the colour, the version suffix
''' and the connection.
''' </summary>
Public Class csPinchLR
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Pinch LR"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PINW"
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = RENDARIO_ALL_COLORS
        ReDim Info.uDimensionType(1)
        Info.uDimensionType(0).sType = "LRW"
        Info.uDimensionType(1).sType = "LRF"
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 90
        ReDim Info.uDimensionType(1).uHeight(1)
        Info.uDimensionType(1).uHeight(0).iHeight = 50
        Info.uDimensionType(1).uHeight(1).iHeight = 90

        ' Connection entries follow the height order, 50 and then 90, but they are filled by hand
        ' instead of being copied from the dimension types, so both places must be edited
        ' together.
        ReDim Info.sConnection(1)
        Info.sConnection(0).iHeight = 50
        Info.sConnection(1).iHeight = 90
        Info.sConnection(0).sConnection = New String() {"110 (медь Ø 10/1)", "112 (медь Ø 12/1)", "114 (медь Ø 14/1)", _
            "115 (медь Ø 15/1)", "116 (медь Ø 16/1)", "118 (медь Ø 18/1)", "212 (пл./т Ø 12/2)", "214 (пл./т Ø 14/2)", _
            "219 (пл./т Ø 16/1.5)", "216 (пл./т Ø 16/2)", "217 (пл./т Ø 17/2)", "218 (пл./т Ø 18/2)", "314 (м/п Ø 14/2)", _
            "316 (м/п Ø 16/2)", "326 (м/п Ø 16/2.2)", "318 (м/п Ø 18/2)", "501 (ст./т Ø 1/2"")", "504 (ст./т Ø 3/8"")"}
        ' Arrays are reference types, so both heights now share one array; changing an element
        ' through either entry changes it for the other as well.
        Info.sConnection(1).sConnection = Info.sConnection(0).sConnection

        ' The bound 1 matches the two heights allocated for each type above.
        For li_height As Integer = 0 To 1
            With Info.uDimensionType(0).uHeight(li_height)
                .sVersion = New String() {"Stainless Steel", "Aluminium"}
            End With
            With Info.uDimensionType(1).uHeight(li_height)
                .sVersion = New String() {"Stainless Steel", "Aluminium"}
            End With
        Next
        ' Both types get identical length lists per height: 147 exists only at height 50, and 63
        ' only at height 90.
        Info.uDimensionType(0).uHeight(0).iLength = New Integer() {42, 84, 105, 126, 147}
        Info.uDimensionType(0).uHeight(1).iLength = New Integer() {42, 63, 84, 105, 126}
        Info.uDimensionType(1).uHeight(0).iLength = New Integer() {42, 84, 105, 126, 147}
        Info.uDimensionType(1).uHeight(1).iLength = New Integer() {42, 63, 84, 105, 126}
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Info.sPrefix

        If uIn.sVersion = "Aluminium" Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        sCode = sCode & "." & uIn.sColor
        ' The type is inserted after the colour, so for "LRF" the code contains ".colour/LRF" just
        ' before the version suffix.
        sCode = sCode & "/" & uIn.sType
        If uIn.sVersion = "Aluminium" Then
            sCode = sCode & "/016"
        Else
            sCode = sCode & "/012"
        End If
        ' Only the first three characters of the connection are kept, so "110 (медь Ø 10/1)"
        ' appends "/110"; a shorter value is appended whole.
        sCode = sCode & "/" & Microsoft.VisualBasic.Left(uIn.sConnection, 3)
        Return sCode
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Info.sPrefix

        If uIn.sVersion = "Aluminium" Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)
        ' Here the type follows the length directly, because the colour part that comes between
        ' them in Make_Code is left out.
        sCode = sCode & "/" & uIn.sType
        Return sCode
    End Function
End Class
