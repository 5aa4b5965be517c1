''' <summary>
''' Describes the Iguana Angula Plus radiator, whose products come in left- and right-angle
''' versions, and builds its full and search codes. Initialize sets five heights with three lengths
''' each, three connection codes, and the two version names at every height. Make_Code and
''' Make_Search_Code append a standard-colour digit, then the formatted height and length, then a
''' corner tag found by matching uIn.sVersion against the version names stored at the first height.
''' Because Initialize creates those names, it must run before either code method.
''' </summary>
Public Class csIguanaAngula
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        ' Initializing Product Info
        Info.sName = "Iguana Angula Plus"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "ANPW"
        ' Setting bVersion marks this product as having versions; the names themselves are set for
        ' each height below.
        Info.bVersion = True
        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "333"}

        ReDim Info.sConnection(4)
        Info.sConnection(0).iHeight = 180
        Info.sConnection(1).iHeight = 192
        Info.sConnection(2).iHeight = 200
        Info.sConnection(3).iHeight = 220
        Info.sConnection(4).iHeight = 240

        Dim i As Integer
        ' Every connection height from 180 to 240 offers the same three codes: MM, 45 and 54.
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "45"
            Info.sConnection(i).sConnection(2) = "54"
        Next

        ReDim Info.uDimensionType(0)

        ReDim Info.uDimensionType(0).uHeight(4)

        Info.uDimensionType(0).uHeight(0).iHeight = 180
        Info.uDimensionType(0).uHeight(1).iHeight = 192
        Info.uDimensionType(0).uHeight(2).iHeight = 200
        Info.uDimensionType(0).uHeight(3).iHeight = 220
        Info.uDimensionType(0).uHeight(4).iHeight = 240

        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ' Each of the five heights gets its own array of lengths 40, 46 and 51.
            ReDim Info.uDimensionType(0).uHeight(i).iLength(2)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 46
            Info.uDimensionType(0).uHeight(i).iLength(2) = 51

            ' Every height gets its own copy of the same two names. The code methods read only the
            ' copy at height 0.
            Info.uDimensionType(0).uHeight(i).sVersion = New String() {"Left Angle", "Right Angle"}
        Next
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' For example, height 200, length 46, colour 001, connection MM and "Left Angle" give
    ''' ANPW0, a dot, both numbers formatted by RENDARIO_000, then .001/MM/CL.
    ''' </summary>
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCode As String

        ' Проверка на стандартность цвета
        sCode = Info.sPrefix
        ' The digit is "0" for colours 001 and 333 and "1" for any other colour, including one not
        ' in the list.
        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCode = sCode & "0"
        Else
            sCode = sCode & "1"
        End If

        sCode = sCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sCode = sCode & Format(uIn.iLength, RENDARIO_000)

        sCode = sCode & "." & uIn.sColor
        ' The connection is appended as given, without checking it against the codes allowed for
        ' this height.
        sCode = sCode & "/" & uIn.sConnection

        ' A version matching neither name adds no corner tag, so the code ends after the
        ' connection.
        Select Case uIn.sVersion
            Case Info.uDimensionType(0).uHeight(0).sVersion(0)
                sCode = sCode & "/CL"
            Case Info.uDimensionType(0).uHeight(0).sVersion(1)
                sCode = sCode & "/CR"
        End Select

        Make_Code = sCode
    End Function

    ''' <summary>
    ''' Omits colour and connection but keeps the corner tag. For example, "Right Angle" ends the
    ''' search code with /CR after the formatted height and length.
    ''' </summary>
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCODE As String

        sCODE = Info.sPrefix

        If Array.IndexOf(Info.sStandartColors, uIn.sColor) >= 0 Then
            sCODE = sCODE & "0"
        Else
            sCODE = sCODE & "1"
        End If

        sCODE = sCODE & "." & Format(uIn.iHeight, RENDARIO_000)
        sCODE = sCODE & Format(uIn.iLength, RENDARIO_000)

        Select Case uIn.sVersion
            Case Info.uDimensionType(0).uHeight(0).sVersion(0)
                sCODE = sCODE & "/CL"
            Case Info.uDimensionType(0).uHeight(0).sVersion(1)
                sCODE = sCODE & "/CR"
        End Select

        Make_Search_Code = sCODE
    End Function
End Class
