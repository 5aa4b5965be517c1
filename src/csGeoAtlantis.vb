''' <summary>
''' Describes the Geo Atlantis radiator for the csRendario base and builds its product code.
''' Initialize sets one colour, a fixed suffix, two heights each with one length, and one connection
''' code. Make_Code builds the code from the prefix, the formatted height and length, the colour and
''' that suffix. Initialize must run first, because Make_Code reads Info.
''' </summary>
Public Class csGeoAtlantis
    Inherits csRendario

    Public Overrides Sub Initialize()

#Region "Initializing Info"
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC

        ' Initializing Product Info
        Info.sName = "Geo Atlantis"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "GAVW"
        Info.sSuffix = "/18"
        Info.sColor = New String() {"623"}
        Info.sStandartColors = Info.sColor

        ' Two connection rows, for heights 150 and 180, matching the two sizes below.
        ReDim Info.sConnection(1)
        Info.sConnection(0).iHeight = 150
        Info.sConnection(1).iHeight = 180

        Dim i As Integer
        For i = 0 To 1
            ReDim Info.sConnection(i).sConnection(3)
            ' Each row ends up holding the single code "18", because the new array replaces the
            ' one the ReDim above allocated.
            Info.sConnection(i).sConnection = New String() {"18"}
        Next

        ReDim Info.uDimensionType(0)

        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 150
        Info.uDimensionType(0).uHeight(1).iHeight = 180

        ' Each height has exactly one length: 50 at height 150 and 60 at height 180.
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        ReDim Info.uDimensionType(0).uHeight(1).iLength(0)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 60
#End Region

        ' Initializing Lotus Info
        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sCODE As String

        ' The standard-colour digit is fixed at "0". Every colour offered is standard here,
        ' because sStandartColors is the same array as sColor. uIn.sConnection never enters the
        ' code.
        sCODE = Info.sPrefix & "0."
        sCODE = sCODE & Format(uIn.iHeight, RENDARIO_000)
        sCODE = sCODE & Format(uIn.iLength, RENDARIO_000)
        sCODE = sCODE & "." & uIn.sColor
        sCODE = sCODE & Info.sSuffix

        Make_Code = sCODE
    End Function
End Class
