''' <summary>
''' Defines a radiator model whose Initialize fills a single dimension type with four heights, each
''' offering the versions Stainless Steel and Aluminium and its own list of lengths; no connection
''' table is set. Make_Code and Make_Search_Code turn a chosen configuration into article strings.
''' Both start with the prefix, a version digit, the height and the length. Make_Code then continues
''' with the colour, the /BT suffix and a version code, so the search code is always a leading part
''' of the full code.
''' </summary>
Public Class csTwineBT
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Twine BT"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "TWIW"
        Info.bVersion = True
        Info.sSuffix = "/BT"

        'возможные цвета
        Info.sColor = RENDARIO_ALL_COLORS
        'cтандартные цвета изделия
        Info.sStandartColors = RENDARIO_ALL_COLORS
        'no авиалинии

        'размеры
        ReDim Info.uDimensionType(0)
        ' An upper bound of 3 gives four heights. The version loop and the four iLength
        ' assignments below rely on indexes 0 to 3.
        ReDim Info.uDimensionType(0).uHeight(3)
        Info.uDimensionType(0).uHeight(0).iHeight = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 90
        Info.uDimensionType(0).uHeight(2).iHeight = 180
        Info.uDimensionType(0).uHeight(3).iHeight = 200

        For i1 As Integer = 0 To 3
            Info.uDimensionType(0).uHeight(i1).sVersion = New String() {"Stainless Steel", "Aluminium"}
        Next

        Info.uDimensionType(0).uHeight(0).iLength = New Integer() {45, 81, 99, 117, 135}
        Info.uDimensionType(0).uHeight(1).iLength = New Integer() {45, 63, 81, 99, 117}
        Info.uDimensionType(0).uHeight(2).iLength = New Integer() {33, 45, 57, 63, 69, 81}
        Info.uDimensionType(0).uHeight(3).iLength = New Integer() {33, 45, 57, 63, 69, 81}

        'Lotus inf о этом изделии
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

#Region "Генерируемое код по входным данным"

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        'TWIW.xxx.xxx.xxx.xxx/ВВВ/135/016/СС/012/45
        'TWIW.xxx.xxx.xxx.xxx/ВВВ/135/MM/СС/МО/45
        Make_Code = Info.sPrefix

        ' Only the exact string Aluminium selects digit 0 here and /016 later; any other value
        ' falls through to 1 and /012. Example: Aluminium with colour 001 gives TWIW0, a dot, the
        ' height and length each formatted with RENDARIO_000, then .001/BT/016.
        If uIn.sVersion = "Aluminium" Then
            Make_Code = Make_Code & "0"
        Else
            Make_Code = Make_Code & "1"
        End If

        Make_Code = Make_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Code = Make_Code & Format(uIn.iLength, RENDARIO_000)
        Make_Code = Make_Code & "." & uIn.sColor
        Make_Code = Make_Code & Info.sSuffix

        If uIn.sVersion = "Aluminium" Then
            Make_Code = Make_Code & "/016"
        Else
            Make_Code = Make_Code & "/012"
        End If
    End Function

    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        'TWIW.xxx.xxx.xxx.xxx/ВВВ/135/016/СС/012/45
        'TWIW.xxx.xxx.xxx.xxx/ВВВ/135/MM/СС/МО/45
        Make_Search_Code = Info.sPrefix

        ' Uses the same version test as Make_Code, so both codes agree on the digit for the same
        ' input.
        If uIn.sVersion = "Aluminium" Then
            Make_Search_Code = Make_Search_Code & "0"
        Else
            Make_Search_Code = Make_Search_Code & "1"
        End If

        Make_Search_Code = Make_Search_Code & "." & Format(uIn.iHeight, RENDARIO_000)
        Make_Search_Code = Make_Search_Code & Format(uIn.iLength, RENDARIO_000)
    End Function

#End Region

End Class
