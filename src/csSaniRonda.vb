''' <summary>
''' Describes a family of product variants built on csRendario. Each Initialize replaces Info and
''' LotusInfo and fills the colours, one dimension type with heights and per-height lengths, and one
''' connection list per height. Each Calculate_All builds the search code and the full code from the
''' input, then runs the inherited initial steps, any variant-specific surcharge and the final
''' steps, passing one StartRow value through them in that order. The variants differ in prefix,
''' suffix, colour set, the lengths offered at each height and the connections available. Their
''' Calculate_All overrides treat the connection "MM" specially.
''' </summary>
Public Class csSaniRonda
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROW"

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ' Only index 0 of uDimensionType exists. Its six heights run from 63 up to 205, and the
        ' loop below gives each of them the same six lengths.
        ReDim Info.uDimensionType(0)
        'Single
        ReDim Info.uDimensionType(0).uHeight(5)
        Info.uDimensionType(0).uHeight(0).iHeight = 63
        Info.uDimensionType(0).uHeight(1).iHeight = 93
        Info.uDimensionType(0).uHeight(2).iHeight = 122
        Info.uDimensionType(0).uHeight(3).iHeight = 137
        Info.uDimensionType(0).uHeight(4).iHeight = 175
        Info.uDimensionType(0).uHeight(5).iHeight = 205
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(5)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 50
            Info.uDimensionType(0).uHeight(i).iLength(2) = 60
            Info.uDimensionType(0).uHeight(i).iLength(3) = 70
            Info.uDimensionType(0).uHeight(i).iLength(4) = 80
            Info.uDimensionType(0).uHeight(i).iLength(5) = 100
        Next
        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        ' Connection entry i takes its iHeight from height i. The two arrays stay matched by index
        ' only because the height table is filled before this loop runs.
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        ' Each height gets eleven codes, since ReDim(10) means indices 0 to 10. "MM" at index 2 is
        ' the code that Calculate_All turns into an extra surcharge.
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(10)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "MM"
            Info.sConnection(i).sConnection(3) = "45"
            Info.sConnection(i).sConnection(4) = "54"
            Info.sConnection(i).sConnection(5) = "32"
            Info.sConnection(i).sConnection(6) = "67"
            Info.sConnection(i).sConnection(7) = "41"
            Info.sConnection(i).sConnection(8) = "58"
            Info.sConnection(i).sConnection(9) = "11"
            Info.sConnection(i).sConnection(10) = "88"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub


    ''' <summary>
    ''' When the initial steps or the "MM" surcharge fail, Exit Function returns the Boolean
    ''' default, False. Otherwise the function returns True after the final steps, whose outcome
    ''' does not change the result.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        ' Both codes are written to uOut before any pricing step, so they are set even when the
        ' function later returns False.
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        ' StartRow starts at 1 and is passed to the initial steps, the optional surcharge and the
        ' final steps, in that order.
        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        ' Only the connection code "MM" adds the surcharge. If the surcharge call fails, the
        ' function ends with False before the final steps run.
        If uIn.sConnection = "MM" Then
            If Not Calculate_Surcharge("JHL.SROW_MM", uOut, StartRow) Then Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
''' <summary>
''' Variant with a single colour code and a suffix. It has five heights (63 is dropped) and a length
''' list that differs by height, while its connection list and Calculate_All match csSaniRonda.
''' </summary>
Public Class csSaniRondaChrome
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda Chrome"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROW"
        ' The two chrome classes further down insert the connection code before this suffix in the
        ' search code. This class does not edit the search code with it.
        Info.sSuffix = "/SP"

        ReDim Info.sColor(0)
        Info.sColor(0) = "009" ' "Хром"

        ' Assigning an array copies the reference, not the elements, so sStandartColors and sColor
        ' are the same one-element array. A later change to one shows through the other.
        Info.sStandartColors = Info.sColor

        ReDim Info.uDimensionType(0)
        'Single
        ReDim Info.uDimensionType(0).uHeight(4)
        Info.uDimensionType(0).uHeight(0).iHeight = 93
        Info.uDimensionType(0).uHeight(1).iHeight = 122
        Info.uDimensionType(0).uHeight(2).iHeight = 137
        Info.uDimensionType(0).uHeight(3).iHeight = 175
        Info.uDimensionType(0).uHeight(4).iHeight = 205

        'Length
        ReDim Info.uDimensionType(0).uHeight(0).iLength(0)
        ' Lengths are set per height rather than in a loop. Height 93 offers only 50; heights 122,
        ' 137 and 175 offer 50 and 60; height 205 offers 50, 70 and 100. Each ReDim bound has to
        ' match the number of assignments beneath it.
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50

        ReDim Info.uDimensionType(0).uHeight(1).iLength(1)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iLength(1) = 60

        ReDim Info.uDimensionType(0).uHeight(2).iLength(1)
        Info.uDimensionType(0).uHeight(2).iLength(0) = 50
        Info.uDimensionType(0).uHeight(2).iLength(1) = 60

        ReDim Info.uDimensionType(0).uHeight(3).iLength(1)
        Info.uDimensionType(0).uHeight(3).iLength(0) = 50
        Info.uDimensionType(0).uHeight(3).iLength(1) = 60

        ' The tallest height is the only one with three lengths, and it skips 60.
        ReDim Info.uDimensionType(0).uHeight(4).iLength(2)
        Info.uDimensionType(0).uHeight(4).iLength(0) = 50
        Info.uDimensionType(0).uHeight(4).iLength(1) = 70
        Info.uDimensionType(0).uHeight(4).iLength(2) = 100

        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ' Each of the five heights gets the same eleven codes as csSaniRonda, including "MM".
            ReDim Info.sConnection(i).sConnection(10)
            Info.sConnection(i).sConnection(0) = "18"
            Info.sConnection(i).sConnection(1) = "81"
            Info.sConnection(i).sConnection(2) = "MM"
            Info.sConnection(i).sConnection(3) = "45"
            Info.sConnection(i).sConnection(4) = "54"
            Info.sConnection(i).sConnection(5) = "32"
            Info.sConnection(i).sConnection(6) = "67"
            Info.sConnection(i).sConnection(7) = "41"
            Info.sConnection(i).sConnection(8) = "58"
            Info.sConnection(i).sConnection(9) = "11"
            Info.sConnection(i).sConnection(10) = "88"
        Next


        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub
    ''' <summary>
    ''' Same flow as csSaniRonda.Calculate_All. Unlike the free-standing and perpendicular chrome
    ''' classes, it makes no explicit edit of the search code with the suffix.
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        uOut.sCode = Make_Code(uIn)

        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        If uIn.sConnection = "MM" Then
            ' Choosing "MM" adds the same surcharge key as in csSaniRonda.
            If Not Calculate_Surcharge("JHL.SROW_MM", uOut, StartRow) Then Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
''' <summary>
''' Free-standing variant with two heights, 175 and 205, each with its own length list. Its only
''' connection is "MM", and Calculate_All adds no surcharge step; the connection only changes the
''' search code.
''' </summary>
Public Class csSaniRondaChromeFS
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda Chrome Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROF"
        Info.sSuffix = "/SP"

        ReDim Info.sColor(0)
        Info.sColor(0) = "009" ' "Хром"

        Info.sStandartColors = Info.sColor

        ReDim Info.uDimensionType(0)

        '---Single
        ReDim Info.uDimensionType(0).uHeight(1)

        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 175
        Info.uDimensionType(0).uHeight(1).iHeight = 205

        'Length
        ReDim Info.uDimensionType(0).uHeight(0).iLength(1)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        Info.uDimensionType(0).uHeight(0).iLength(1) = 60

        ReDim Info.uDimensionType(0).uHeight(1).iLength(2)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iLength(1) = 70
        Info.uDimensionType(0).uHeight(1).iLength(2) = 100

        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ' Each height's connection list holds a single code, "MM".
            ReDim Info.sConnection(i).sConnection(0)
            Info.sConnection(i).sConnection(0) = "MM"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    ''' <summary>
    ''' Unlike the perpendicular classes, this override inserts the connection into the search code
    ''' without first checking for "MM".
    ''' </summary>
    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Replace puts the connection in front of every occurrence of the suffix. For example, a
        ' search code ending in "/SP" with connection "MM" ends in "/MM/SP" afterwards. If the
        ' suffix does not appear, Replace leaves the code unchanged.
        uOut.sBaseCode = Replace(uOut.sBaseCode, Info.sSuffix, "/" & uIn.sConnection & Info.sSuffix)
        uOut.sCode = Make_Code(uIn)

        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
''' <summary>
''' Perpendicular variant with the same heights, lengths and colour as the free-standing chrome
''' class, but with three connections: "MM", "HL" and "HR".
''' </summary>
Public Class csSaniRondaChromeFSP
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda Chrome Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROS"
        Info.sSuffix = "/SP"

        ReDim Info.sColor(0)
        Info.sColor(0) = "009" ' "Хром"

        Info.sStandartColors = Info.sColor

        ReDim Info.uDimensionType(0)

        '---Single
        ReDim Info.uDimensionType(0).uHeight(1)

        'Height
        Info.uDimensionType(0).uHeight(0).iHeight = 175
        Info.uDimensionType(0).uHeight(1).iHeight = 205

        'Length
        ReDim Info.uDimensionType(0).uHeight(0).iLength(1)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 50
        Info.uDimensionType(0).uHeight(0).iLength(1) = 60

        ReDim Info.uDimensionType(0).uHeight(1).iLength(2)
        Info.uDimensionType(0).uHeight(1).iLength(0) = 50
        Info.uDimensionType(0).uHeight(1).iLength(1) = 70
        Info.uDimensionType(0).uHeight(1).iLength(2) = 100

        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "HL"
            Info.sConnection(i).sConnection(2) = "HR"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' Only "MM" is inserted before the suffix. "HL" and "HR" leave the search code as
        ' Make_Search_Code returned it.
        If uIn.sConnection = "MM" Then
            uOut.sBaseCode = Replace(uOut.sBaseCode, Info.sSuffix, "/" & uIn.sConnection & Info.sSuffix)
        End If
        uOut.sCode = Make_Code(uIn)

        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
''' <summary>
''' Free-standing variant in the full colour range. It sets sSearchPrefix equal to the prefix, sets
''' no suffix, and offers the same six lengths at both heights, 175 and 205.
''' </summary>
Public Class csSaniRondaFS
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda Free-standing"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROF"
        ' sSearchPrefix is given the prefix value here, while the chrome classes that share this
        ' prefix leave it unset.
        Info.sSearchPrefix = Info.sPrefix

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(0)
       
        '---Single
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 175
        Info.uDimensionType(0).uHeight(1).iHeight = 205

        'Length
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(5)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 50
            Info.uDimensionType(0).uHeight(i).iLength(2) = 60
            Info.uDimensionType(0).uHeight(i).iLength(3) = 70
            Info.uDimensionType(0).uHeight(i).iLength(4) = 80
            Info.uDimensionType(0).uHeight(i).iLength(5) = 100
        Next

        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(0)
            Info.sConnection(i).sConnection(0) = "MM"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        If uIn.sConnection = "MM" Then
            ' With no suffix set in this class, the connection is appended rather than inserted,
            ' so a search code S becomes S/MM.
            uOut.sBaseCode = uOut.sBaseCode & "/" & uIn.sConnection
        End If
        uOut.sCode = Make_Code(uIn)

        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
''' <summary>
''' Perpendicular counterpart of csSaniRondaFS, with the same heights, lengths and colours but three
''' connections: "MM", "HL" and "HR".
''' </summary>
Public Class csSaniRondaFSP
    Inherits csRendario

    Public Overrides Sub Initialize()
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        Info.sName = "Sani Ronda Perpendicular"
        Info.sFullName = RENDARIO_DES_NAME & Info.sName
        Info.sPrefix = "SROS"
        Info.sSearchPrefix = Info.sPrefix

        Info.sColor = RENDARIO_ALL_COLORS
        Info.sStandartColors = New String() {"001", "233"}

        ReDim Info.uDimensionType(0)

        '---Single
        ReDim Info.uDimensionType(0).uHeight(1)
        Info.uDimensionType(0).uHeight(0).iHeight = 175
        Info.uDimensionType(0).uHeight(1).iHeight = 205

        'Length
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            ReDim Info.uDimensionType(0).uHeight(i).iLength(5)
            Info.uDimensionType(0).uHeight(i).iLength(0) = 40
            Info.uDimensionType(0).uHeight(i).iLength(1) = 50
            Info.uDimensionType(0).uHeight(i).iLength(2) = 60
            Info.uDimensionType(0).uHeight(i).iLength(3) = 70
            Info.uDimensionType(0).uHeight(i).iLength(4) = 80
            Info.uDimensionType(0).uHeight(i).iLength(5) = 100
        Next

        'Side Connections
        ReDim Info.sConnection(UBound(Info.uDimensionType(0).uHeight))
        For i = 0 To UBound(Info.uDimensionType(0).uHeight)
            Info.sConnection(i).iHeight = Info.uDimensionType(0).uHeight(i).iHeight
        Next
        For i = 0 To UBound(Info.sConnection)
            ReDim Info.sConnection(i).sConnection(2)
            Info.sConnection(i).sConnection(0) = "MM"
            Info.sConnection(i).sConnection(1) = "HL"
            Info.sConnection(i).sConnection(2) = "HR"
        Next

        LotusInfo.sGroup = "Дизайн-радиаторы RENDARIO"
        LotusInfo.sDiscount = "Дизайн-радиаторы RENDARIO"
    End Sub

    Public Overrides Function Calculate_All(ByVal uIn As IN_PRODUCT_DESC, ByRef uOut As OUT_PRODUCT_DESC) As Boolean
        uOut.sBaseCode = Make_Search_Code(uIn)
        ' As in csSaniRondaFS, only "MM" is appended. "HL" and "HR" keep the search code
        ' unchanged.
        If uIn.sConnection = "MM" Then
            uOut.sBaseCode = uOut.sBaseCode & "/" & uIn.sConnection
        End If
        uOut.sCode = Make_Code(uIn)

        Dim StartRow As Integer = 1

       

        'Calculate initial steps (like dimensions etc)
        If Not Calculate_Design_Initial_Steps(uIn, uOut, StartRow) Then
            Exit Function
        End If
        'Caluclate variables and surcharges
        Calculate_Design_Final_Steps(uIn, uOut, StartRow)
        Return True
    End Function
End Class
