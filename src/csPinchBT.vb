''' <summary>
''' Describes a model with one dimension type, four heights and two material versions, and builds
''' its article codes from a chosen combination. Initialize must run first, because both code
''' builders read sPrefix and sSuffix from Info. For the same input, Make_Search_Code returns the
''' leading part of what Make_Code returns, stopping before the colour and the suffixes.
''' </summary>
Public Class csPinchBT
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        Info.sName = "Pinch BT"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "PINW"
        Info.bVersion = True
        Info.sSuffix = "/BT"
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = RENDARIO_ALL_COLORS
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(3)
        Info.uDimensionType(0).uHeight(0).iHeight = 50
        Info.uDimensionType(0).uHeight(1).iHeight = 90
        Info.uDimensionType(0).uHeight(2).iHeight = 180
        Info.uDimensionType(0).uHeight(3).iHeight = 200

        ' The upper bound 3 is written out by hand to match the four heights allocated above, so
        ' changing that ReDim means changing this bound too.
        For li_height As Integer = 0 To 3
            With Info.uDimensionType(0).uHeight(li_height)
                .sVersion = New String() {"Stainless Steel", "Aluminium"}
            End With
        Next

        ' Each height has its own length list; the two lower heights share none of the 35 and 56
        ' options that the two upper heights have.
        Info.uDimensionType(0).uHeight(0).iLength = New Integer() {42, 84, 105, 126, 147}
        Info.uDimensionType(0).uHeight(1).iLength = New Integer() {42, 63, 84, 105, 126}
        Info.uDimensionType(0).uHeight(2).iLength = New Integer() {35, 42, 56, 63, 70, 84}
        Info.uDimensionType(0).uHeight(3).iLength = New Integer() {35, 42, 56, 63, 70, 84}
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        sCode = Info.sPrefix

        ' Only the exact text "Aluminium" selects digit 0. Any other version, including an empty
        ' one, falls through to 1 here and to "/012" further down.
        If uIn.sVersion = "Aluminium" Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If
        ' For example, Aluminium, height 90, length 63 and colour C give "PINW0.", then both
        ' formatted numbers with no separator between them, then ".C/BT/016".
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        sCode = sCode & "." & uIn.sColor
        sCode = sCode & Info.sSuffix
        If uIn.sVersion = "Aluminium" Then
            sCode = sCode & "/016"
        Else
            sCode = sCode & "/012"
        End If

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
        ' This mirrors the first steps of Make_Code exactly, so a change to the version digit or
        ' the number formatting must be made in both methods.
        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        Return sCode
    End Function

End Class
