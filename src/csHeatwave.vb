''' <summary>
''' Describes the Heatwave radiator and builds its full and search codes. Initialize sets two
''' colours and four fixed sizes, each height paired with exactly one length. Make_Code and
''' Make_Search_Code share one pattern: a standard-colour digit, a fixed ".001", and a size tag
''' chosen from the height alone. Only the full code appends the colour, so the search code matches
''' all colours of a size.
''' </summary>
Public Class csHeatwave
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        ' Initializing Product Info
        Info.sName = "Heatwave"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "HEAW"
        Info.sColor = New String() {"623", "628"}
        Info.sStandartColors = Info.sColor

        ' One dimension type with four heights. Since each height has exactly one length, the
        ' height alone identifies the size.
        ReDim Info.uDimensionType(0)
        ReDim Info.uDimensionType(0).uHeight(3)

        Info.uDimensionType(0).uHeight(0).iHeight = 538
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 778

        Info.uDimensionType(0).uHeight(1).iHeight = 729
        ReDim Info.uDimensionType(0).uHeight(1).iLength(0)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 1454

        Info.uDimensionType(0).uHeight(2).iHeight = 1040
        ReDim Info.uDimensionType(0).uHeight(2).iLength(0)
        Info.uDimensionType(0).uHeight(2).iLength(0) = 2086

        Info.uDimensionType(0).uHeight(3).iHeight = 1351
        ReDim Info.uDimensionType(0).uHeight(3).iLength(0)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 2719
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCODE As String

        sCODE = Info.sPrefix

        ' Array.IndexOf is an exact match. A colour missing from the list, including Nothing,
        ' returns -1 and gives "1". Both offered colours are standard, so they give "0".
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCODE = sCODE & "0"
        Else
            sCODE = sCODE & "1"
        End If

        sCODE = sCODE & ".001"

        ' The length is ignored. Any height other than 538, 729 or 1040, including 1351 and
        ' unknown values, falls to XL. For example, height 729 with colour 628 gives
        ' HEAW0.0010M.628.
        Select Case uIn.iHeight
            Case 538
                sCODE = sCODE & "0S"
            Case 729
                sCODE = sCODE & "0M"
            Case 1040
                sCODE = sCODE & "0L"
            Case Else
                sCODE = sCODE & "XL"
        End Select

        sCODE = sCODE & "." & uIn.sColor

        Make_Code = sCODE
    End Function

    ''' <summary>
    ''' Uses the same digit and size tag as Make_Code but leaves off the colour. For example, height
    ''' 729 gives HEAW0.0010M for either colour.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCODE As String

        sCODE = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCODE = sCODE & "0"
        Else
            sCODE = sCODE & "1"
        End If

        sCODE = sCODE & ".001"

        Select Case uIn.iHeight
            Case 538
                sCODE = sCODE & "0S"
            Case 729
                sCODE = sCODE & "0M"
            Case 1040
                sCODE = sCODE & "0L"
            Case Else
                sCODE = sCODE & "XL"
        End Select

        Make_Search_Code = sCODE
    End Function

End Class
