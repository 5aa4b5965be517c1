''' <summary>
''' Parses a product code into a product descriptor and creates the model object that matches it,
''' returning True on success. Analize_Code upper-cases the code, then tries a fixed sequence of
''' regular-expression layouts in order. The first layout that matches reads height, length, type
''' and colour from fixed character positions, scans the slash-separated tokens into descriptor
''' fields, and dispatches on the four-character prefix to create the object in csOut. Some prefixes
''' then fill defaults or remap fields, and a few ask the new object for a frame through
''' StandartFrameForGrille, so the object must exist before that step. Codes matching no layout fall
''' through to a prefix-only chain, and the descriptor is not reset on entry, so its "= Nothing"
''' default checks assume the caller passes an empty one.
''' </summary>
Module modAnalize
    ''' <summary>
    ''' These constants are written into sType for the single and double variants of the six-digit
    ''' layout, and into sVersion as the default version for the panel-plus prefixes.
    ''' </summary>
    Private Const RENDARIO_SINGLE As String = "Single"
    Private Const RENDARIO_DOUBLE As String = "Double"
    Private Const RENDARIO_STANDARD As String = "Standard"

    ''' <summary>
    ''' Returns True when the code was recognised, with uOut filled and csOut holding a new model
    ''' object; most failure paths set both outputs to Nothing. Fields are written one by one, so
    ''' any field the matched layout does not touch keeps whatever value the caller passed in.
    ''' </summary>
    Public Function Analize_Code(ByVal sCode As String, ByRef uOut As csRendario.IN_PRODUCT_DESC, ByRef csOut As Object) As Boolean
        ' Codes shorter than five characters are rejected at once, with both outputs cleared.
        If sCode.Length < 5 Then
            csOut = Nothing : uOut = Nothing : Return False
        End If

        ' Upper-casing makes the patterns, prefix tests and Select Case comparisons below
        ' case-insensitive, so "temw..." parses exactly like "TEMW...".
        sCode = UCase(sCode)

        ' Full layout: four letters, a 0/1 digit, a dot, eight digits, a dot, three digits, then
        ' up to five slash tokens of one to nine word characters. Positions are fixed: 7-9 height,
        ' 10-12 length, 13-14 type, 16-18 colour, and the tokens start at 19. Example:
        ' "TEMW1.03006011.401/20/NS" gives height 30, length 60, type "11" and colour "401".
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^[A-Z]{4}[0-1]{1}\.[0-9]{8}\.[0-9]{3}(/[\w]{1,9}){0,5}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            Dim s As String = ""
            Dim sParams As String()
            Dim i As Integer
            Dim sTemp As String
            ' The pattern guarantees these are digit groups, so CInt cannot fail here, and a
            ' zero-padded group such as "030" becomes 30.
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sColor = Mid(sCode, 16, 3)
            ' The token text starts with "/", so Split yields an empty element 0 and the loop
            ' starts at 1. For the example above, sParams is {"", "20", "NS"}.
            sParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, 19), "/")
            ' An upper bound of 0 means the code has no slash tokens, so every token-driven field
            ' stays unset.
            If sParams.GetUpperBound(0) > 0 Then
                For i = 1 To sParams.GetUpperBound(0)
                    sTemp = sParams(i)
                    ' Each token is classified by its exact text. The loop never stops early, so a
                    ' later token of the same kind overwrites an earlier one; with two connection
                    ' tokens, for example, the last one wins.
                    Select Case sTemp
                        Case "NS" : uOut.bNS = True
                        Case "20", "30", "60", "70", "00", "18", "81", "32", "67", "37", "62", "11", "88", "MM"
                            uOut.sConnection = sParams(i)
                        Case "112", "114", "115", "116", "118", "612", "614", "615", "616", "617", "618", "619", "620"
                            uOut.sConnection = sParams(i)
                        Case "AS", "AL", "FS", "FM", "FL"
                            uOut.sFeet = sParams(i)
                        Case "WF", "WT", "FT", "FF", "OP", "CL"
                            uOut.sVersion = sParams(i)
                        Case "DBE" : uOut.bDBE = True
                        Case "ANA", "PNC", "DNC", "SNC", "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
                        "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RNA", "RBL", "RDB", "RBR", "DNA", "DBL", _
                        "DDB", "DBR", "SNA", "SBL", "SDB", "SBR", "RSS"
                            uOut.sGrille = sParams(i)
                        ' FNC is the only frame token this layout recognises. The MICL/MICZ branch
                        ' of the dispatch relies on it to decide where the colour field goes.
                        Case "FNC" : uOut.sFrame = sParams(i)
                        Case "M090", "W090", "M135", "W135"
                            uOut.sCorner = sParams(i)
                        ' Tokens in this group take the following token as a second part, so
                        ' "/PM090/L" yields "PM090/L". The following token is still classified on
                        ' its own in the next pass, and at the end of the list there is no second
                        ' part, so sCorner stays as it was.
                        Case "TW090", "PW090", "PM090", "PM135", "PW135", "TW135", "PM090"
                            If i < sParams.GetUpperBound(0) Then
                                uOut.sCorner = sParams(i) & "/" & sParams(i + 1)
                            End If
                        ' "000" sets both frame and grille to the literal "Нет". Because this Case
                        ' comes before Case Else, "000" is never taken as a feet colour.
                        Case "000"
                            uOut.sFrame = "Нет"
                            uOut.sGrille = "Нет"
                        ' GR and BE become descriptive version text; the PPHF Case later tests for
                        ' the "Bench" text produced here.
                        Case "GR"
                            uOut.sVersion = "With Top Grille"
                        Case "BE"
                            uOut.sVersion = "Bench"
                        Case "DC", "DW", "DS", "JA", "JC", "RM"
                            uOut.sVersion = sParams(i)
                        Case Else
                            ' Any other three-character token that IsNumeric accepts becomes the
                            ' feet colour. Tokens caught by earlier Cases, such as the connection
                            ' codes "112" or "612", never reach this branch.
                            If sParams(i).Length = 3 Then
                                If IsNumeric(sParams(i)) = True Then
                                    uOut.sFeetColor = sParams(i)
                                End If
                            End If
                    End Select
                Next i
            End If

            ' Dispatch on the prefix: each Case creates the model object and may adjust fields for
            ' that product family. A prefix that is not listed clears both outputs and fails, even
            ' though the layout matched.
            s = Left(sCode, 4)
            Select Case s
                Case "BIBA" : csOut = New csBIB()
                Case "BRBI"
                    csOut = New csBRBI()
                    ' Contains is a substring test over the whole code, and only tokens are
                    ' preceded by a slash here, so any token that begins with "4" selects
                    ' "4-pipe". Either way, the type read from positions 13-14 is replaced.
                    If sCode.Contains("/4") Then
                        uOut.sType = "4-pipe"
                    Else
                        uOut.sType = "2-pipe"
                    End If
                Case "BRMW" : csOut = New csBRMW()
                    If sCode.Contains("/4") Then
                        uOut.sType = "4-pipe"
                    Else
                        uOut.sType = "2-pipe"
                    End If
                    ' The version is likewise replaced with radiator text, depending on whether
                    ' any token begins with "RAD".
                    If sCode.Contains("/RAD") Then
                        uOut.sVersion = "+ Radiator"
                    Else
                        uOut.sVersion = "W/O Radiator"
                    End If
                Case "TEMW" : csOut = New csTempoWall()
                Case "CTEW"
                    csOut = New csTempoWallCasing()
                    ' Casing prefixes shift types 11, 16 and 21 down to 10, 15 and 20, and any
                    ' other type passes through unchanged. The same mapping is repeated in each
                    ' casing Case below.
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "TEMF" : csOut = New csTempoFS()
                Case "CTEF"
                    csOut = New csTempoFSCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "STRW"
                    ' The DBE variant class is chosen by substring; the token loop has already set
                    ' bDBE from the same "DBE" token.
                    If sCode.Contains("/DBE") Then
                        csOut = New csStradaDBE()
                    Else
                        csOut = New csStrada()
                    End If
                Case "CSTW"
                    csOut = New csStradaCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "KNOW"
                    If sCode.Contains("/DBE") Then
                        csOut = New csKnockonwoodDBE()
                    Else
                        csOut = New csKnockonwood()
                    End If
                Case "KNUF" : csOut = New csKnockonwoodFS()
                Case "CKNW"
                    csOut = New csKnockonwoodCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "LINW" : csOut = New csLineaPlus()
                Case "CLIW"
                    csOut = New csLineaPlusCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "LINF"
                    csOut = New csLineaPlusFS()
                    ' LINF uses "Grey" as the feet colour when no three-digit token supplied one.
                    If uOut.sFeetColor = Nothing Then uOut.sFeetColor = "Grey"
                Case "CLIF"
                    csOut = New csLineaPlusFSCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "MAXW"
                    ' Without a connection token MAXW assumes "20". Versions WF and WT choose the
                    ' wall class, and any other version, including none, chooses the floor class.
                    If uOut.sConnection = Nothing Then uOut.sConnection = "20"
                    If uOut.sVersion = "WF" Or uOut.sVersion = "WT" Then
                        csOut = New csMaxiWall()
                    Else : csOut = New csMaxiFloor()
                    End If
                Case "CMAW"
                    If uOut.sConnection = Nothing Then uOut.sConnection = "20"
                    csOut = New csMaxiCasing()
                    Select Case uOut.sType
                        Case "11" : uOut.sType = "10"
                        Case "16" : uOut.sType = "15"
                        Case "21" : uOut.sType = "20"
                    End Select
                Case "MINW" : csOut = New csMiniWall()
                Case "MIRF"
                    ' MIRF moves the colour field into sGrilleColor, clears sColor and fixes the
                    ' grille to "SSS", so callers read this product's colour from the grille
                    ' fields.
                    uOut.sGrille = "SSS"
                    uOut.sGrilleColor = uOut.sColor
                    uOut.sColor = Nothing
                    csOut = New csMicroCanal()
                Case "CMIN" : csOut = New csMiniCasing()
                Case "MINF"
                    If sCode.Contains("/DBE") Then
                        csOut = New csMiniFSDBE()
                        ' With DBE, a three-digit token that the loop stored as the feet colour
                        ' becomes the connection when no connection token was seen, and the feet
                        ' colour is then cleared. Example: "/DBE/123" gives connection "123" and
                        ' no feet colour.
                        Dim ColTemp As String = uOut.sFeetColor
                        If uOut.sConnection = Nothing Then
                            uOut.sConnection = ColTemp
                        End If
                        uOut.sFeetColor = Nothing
                        If uOut.sVersion = Nothing Then
                            uOut.sVersion = "W/O TVR"
                        End If
                    Else
                        csOut = New csMiniFS()
                    End If
                Case "PPHW"
                    csOut = New csPanelPlusH()
                    ' Panel-plus prefixes default to the standard version and to connection "18"
                    ' when the code names neither.
                    If uOut.sVersion = Nothing Then uOut.sVersion = RENDARIO_STANDARD
                    If uOut.sConnection = Nothing Then uOut.sConnection = "18"
                Case "PPHF"
                    ' PPHF picks its class from the version: none gives the standard skirting
                    ' class, "Bench" (set from a BE token) gives csBench, and any other version
                    ' keeps the skirting class.
                    If uOut.sVersion = Nothing Then
                        uOut.sVersion = RENDARIO_STANDARD
                        csOut = New csPanelPlusSkirtingFS()
                    ElseIf uOut.sVersion = "Bench" Then
                        csOut = New csBench()
                    Else : csOut = New csPanelPlusSkirtingFS()
                    End If
                    If uOut.sConnection = Nothing Then uOut.sConnection = "18"
                Case "PPVW"
                    csOut = New csPanelPlusVH()
                    If uOut.sVersion = Nothing Then uOut.sVersion = RENDARIO_STANDARD
                    If uOut.sConnection = Nothing Then uOut.sConnection = "18"
                Case "MICL", "MICZ"
                    csOut = New csMiniCanal()
                    ' MICZ defaults the frame to "ZFR" unless an FNC or 000 token already set one.
                    If s = "MICZ" AndAlso uOut.sFrame = Nothing Then uOut.sFrame = "ZFR"
                    ' Grille and corner default to "Нет", so the comparisons that follow always
                    ' see a value.
                    If uOut.sGrille = Nothing Then uOut.sGrille = "Нет"
                    If uOut.sCorner = Nothing Then uOut.sCorner = "Нет"
                    ' With an FNC or Z-frame, the colour field is the frame colour. The grille colour
                    ' then comes from the last three characters, but only for SNC, DNC or PNC
                    ' grilles and only when those characters are numeric; a Z-frame code without them
                    ' keeps the colour field as the grille colour. Without either frame, the colour
                    ' field is the grille colour.
                    If uOut.sColor.Length > 0 Then
                        If uOut.sFrame = "FNC" Or uOut.sFrame = "ZFR" Then
                            uOut.sFrameColor = uOut.sColor
                            If uOut.sGrille = "SNC" Or uOut.sGrille = "DNC" Or uOut.sGrille = "PNC" Then
                                ' Right(sCode, 3) is the tail of the whole code: "/FNC/SNC/402"
                                ' yields "402", while a tail such as "SNC" fails IsNumeric and is
                                ' dropped.
                                uOut.sGrilleColor = Right(sCode, 3)
                                If IsNumeric(uOut.sGrilleColor) = False Then uOut.sGrilleColor = Nothing
                                If uOut.sFrame = "ZFR" AndAlso uOut.sGrilleColor = Nothing Then uOut.sGrilleColor = uOut.sColor
                            End If
                        Else : uOut.sGrilleColor = uOut.sColor
                        End If
                        ' Unless the frame is FNC or the grille is already PNC, SNC or DNC, the
                        ' grille is forced to SNC and coloured from the colour field, which also
                        ' replaces the "Нет" default set above. Example: MICZ with grille token
                        ' DMN ends with grille SNC, and both frame and grille take their colour
                        ' from positions 16-18.
                        If uOut.sFrame <> "FNC" AndAlso uOut.sGrille <> "PNC" AndAlso uOut.sGrille <> "SNC" AndAlso uOut.sGrille <> "DNC" Then
                            uOut.sGrille = "SNC"
                            uOut.sGrilleColor = uOut.sColor
                        End If
                    End If
                    ' StandartFrameForGrille is resolved at run time on csMiniCanal through the
                    ' Object parameter. It runs only when no frame was set, which in this Case
                    ' means a MICL code with neither FNC nor 000.
                    If uOut.sFrame = Nothing Then uOut.sFrame = csOut.StandartFrameForGrille(uOut.sGrille)
                    ' When that call returns FNC, the frame also takes the colour field as its
                    ' colour.
                    If uOut.sFrame = "FNC" Then uOut.sFrameColor = uOut.sColor
                Case Else : csOut = Nothing : uOut = Nothing : Return False
            End Select
            Return True
        End If

        ' Colourless MICL layout: there is no ".ddd" colour group, and up to three tokens of two
        ' to nine characters begin at position 15. No colour field is set. Example:
        ' "MICL1.03006011/DMN" gives grille DMN, a frame from StandartFrameForGrille and corner
        ' "Нет".
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^MICL[0-1]{1}\.[0-9]{8}(/[\w]{2,9}){0,3}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            Dim sParams As String()
            Dim i As Integer
            Dim sTemp As String
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            sParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, 15), "/")
            If sParams.GetUpperBound(0) > 0 Then
                For i = 1 To sParams.GetUpperBound(0)
                    sTemp = sParams(i)
                    Select Case sTemp
                        Case "NS" : uOut.bNS = True
                        Case "ANA", "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
                        "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RNA", "RBL", "RDB", "RBR", "DNA", "DBL", _
                        "DDB", "DBR", "SNA", "SBL", "SDB", "SBR", "RSS"
                            uOut.sGrille = sParams(i)
                        ' Unlike the full layout, this one also accepts the explicit frame tokens
                        ' FNA, FBL, FBR, FDB and FNC.
                        Case "FNA", "FBL", "FBR", "FDB", "FNC" : uOut.sFrame = sParams(i)
                        Case "M090", "W090", "M135", "W135"
                            uOut.sCorner = sParams(i)
                        Case "TW090", "PW090", "PM090", "PM135", "PW135", "TW135", "PM090"
                            If i < sParams.GetUpperBound(0) Then
                                uOut.sCorner = sParams(i) & "/" & sParams(i + 1)
                            End If
                        Case "000"
                            uOut.sFrame = "Нет"
                            uOut.sGrille = "Нет"
                    End Select
                Next i
            End If
            ' The object is created before the frame default because that default is asked of the
            ' new object.
            csOut = New csMiniCanal()
            If uOut.sGrille = Nothing Then uOut.sGrille = "Нет"
            If uOut.sFrame = Nothing Then uOut.sFrame = csOut.StandartFrameForGrille(uOut.sGrille)
            If uOut.sCorner = Nothing Then uOut.sCorner = "Нет"

            Return True
        End If
        ' Colourless MICZ layout: the frame starts as "ZFR" and only a "000" token changes it, to
        ' "Нет". Grille and corner tokens are handled as in the MICL case above.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^MICZ[0-1]{1}\.[0-9]{8}(/[\w]{2,9}){0,3}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            Dim sParams As String()
            Dim i As Integer
            Dim sTemp As String
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sFrame = "ZFR"
            sParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, 15), "/")
            If sParams.GetUpperBound(0) > 0 Then
                For i = 1 To sParams.GetUpperBound(0)
                    sTemp = sParams(i)
                    Select Case sTemp
                        Case "NS" : uOut.bNS = True
                        Case "ANA", "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
                        "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RNA", "RBL", "RDB", "RBR", "DNA", "DBL", _
                        "DDB", "DBR", "SNA", "SBL", "SDB", "SBR", "RSS"
                            uOut.sGrille = sParams(i)
                        Case "M090", "W090", "M135", "W135"
                            uOut.sCorner = sParams(i)
                        Case "TW090", "PW090", "PM090", "PM135", "PW135", "TW135", "PM090"
                            If i < sParams.GetUpperBound(0) Then
                                uOut.sCorner = sParams(i) & "/" & sParams(i + 1)
                            End If
                        Case "000"
                            uOut.sFrame = "Нет"
                            uOut.sGrille = "Нет"
                    End Select
                Next i
            End If
            csOut = New csMiniCanal()
            If uOut.sGrille = Nothing Then uOut.sGrille = "Нет"
            If uOut.sFrame = Nothing Then uOut.sFrame = csOut.StandartFrameForGrille(uOut.sGrille)
            If uOut.sCorner = Nothing Then uOut.sCorner = "Нет"

            Return True
        End If

        ' MICL with a frame colour, an FNC frame and an SNC or DNC grille, whose colour follows
        ' after one more character that the "." in the pattern lets be any character. Codes get
        ' here only when that character is neither a slash nor a word character, because those
        ' would have matched the first layout. Example: "MICL1.03006011.401/FNC/SNC-402" gives
        ' frame FNC coloured 401 and grille SNC coloured 402.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^MICL[0-1]{1}\.[0-9]{8}\.[0-9]{3}/FNC/[SD]{1}NC.[0-9]{3}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sFrame = Mid(sCode, 20, 3)
            uOut.sFrameColor = Mid(sCode, 16, 3)
            uOut.sGrille = Mid(sCode, 24, 3)
            uOut.sGrilleColor = Right(sCode, 3)
            uOut.sCorner = "Нет"
            csOut = New csMiniCanal()
            Return True
        End If
        ' The MICZ counterpart has no FNC token, so the grille sits at 20-22 and the frame is
        ' fixed to "ZFR". Example: "MICZ1.03006011.401/DNC-402" gives frame colour 401, grille DNC
        ' and grille colour 402.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^MICZ[0-1]{1}\.[0-9]{8}\.[0-9]{3}/[SD]{1}NC.[0-9]{3}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sFrame = Mid(sCode, 20, 3)
            uOut.sFrameColor = Mid(sCode, 16, 3)
            uOut.sGrille = Mid(sCode, 20, 3)
            uOut.sGrilleColor = Right(sCode, 3)
            uOut.sCorner = "Нет"
            uOut.sFrame = "ZFR" 'Если код содержит просто ZFR вместо FNC
            csOut = New csMiniCanal()
            Return True
        End If
        ' Short layout: an alphanumeric prefix, no colour group, and up to four tokens of one to
        ' four characters. Only height, length and type come from fixed positions; everything else
        ' depends on the prefix, and "/NS" is found by substring rather than by token.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^[A-Z0-9]{4}[0-1]{1}\.[0-9]{8}(/[\w]{1,4}){0,4}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            If sCode.Contains("/NS") Then uOut.bNS = True
            Select Case Left$(sCode, 4)
                Case "BIFW" : csOut = New csBIFx() : uOut.sVersion = "Wall"
                Case "BIFF" : csOut = New csBIFx() : uOut.sVersion = "Free-standing"
                Case "BIWW", "BIUW" : csOut = New csBIW()
                Case "BRMW" : csOut = New csBRMW()
                Case "HTEW" : csOut = New csTempoWallHE()
                Case "HTEF", "HLIF"
                    ' The feet type comes from "/AS" or, failing that, "/AL". The feet colour is
                    ' the last three characters when they are numeric, else "Grey". Example:
                    ' "HTEF1.03006011/AS/401" gives feet AS, feet colour "401" and csTempoFSHE.
                    If sCode.Contains("/AS") Then
                        uOut.sFeet = "AS"
                    ElseIf sCode.Contains("/AL") Then
                        uOut.sFeet = "AL"
                    End If
                    Dim s As String = Right(sCode, 3)
                    If IsNumeric(s) = False Then s = "Grey"
                    uOut.sFeetColor = s
                    If Left(sCode, 4) = "HTEF" Then
                        csOut = New csTempoFSHE()
                    Else : csOut = New csLineaPlusFSHE()
                    End If
                Case "HKNW" : csOut = New csKnockonwoodHE()
                Case "HLIW" : csOut = New csLineaPlusHE()
                Case "HMAW" : csOut = New csMaxiHE()
                Case "HSTW" : csOut = New csStradaHE()
                Case "5003", "5004"
                    ' "/BS9" is tested first; "/BS10" does not contain "/BS9", so the two are told
                    ' apart, and any other 5003/5004 code becomes the base variant.
                    If sCode.Contains("/BS9") Then
                        csOut = New csMiniHE()
                    ElseIf sCode.Contains("/BS10") Then
                        csOut = New csMiniCanalHE()
                    Else
                        uOut.sVersion = "Base"
                        csOut = New csOthersHE()
                    End If
                Case "MIRF"
                    uOut.sGrille = "SSS"
                    ' This layout has no colour field, so unlike MIRF in the full layout the
                    ' grille colour is set to the literal "...".
                    uOut.sGrilleColor = "..."
                    csOut = New csMicroCanal()
                Case "7601" : csOut = New csMiniCanalCasing()

                Case Else : csOut = Nothing : uOut = Nothing : Return False
            End Select
            Return True
        End If
        ' Feet layout for prefix 5205: height and length are forced to 0, positions 13-14 give the
        ' type, 16-18 the feet colour, and exactly one token of one or two letters gives the feet
        ' style.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^5205[0-1]{1}\.[0-9]{8}\.[0-9]{3}(/[A-Z]{1,2}){1}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = 0
            uOut.iLength = 0
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sFeetColor = Mid(sCode, 16, 3)
            ' Right(sCode, 2) is the token for a two-letter token, or "/" plus the letter for a
            ' one-letter token. So "/AL" gives "AL", "/W" gives "W", and anything else, such as
            ' "/X" or "/ZZ", falls back to "FS".
            Dim s As String = Right(sCode, 2)
            Select Case s
                Case "FS", "FM", "FL", "AS", "AL" : uOut.sFeet = Right(sCode, 2)
                Case "/W" : uOut.sFeet = "W"
                Case Else : uOut.sFeet = "FS"
            End Select
            csOut = New csMiniFeet()
            Return True
        End If

        ' Grille layout: positions 7-10 (two digits, a dot, a digit) become the type, 11-13 the
        ' grille code and 14-16 the length, with an optional trailing "/ddd" as the grille colour.
        ' Example: "GRIL1.12.3SNC150.0/401" gives type "12.3", grille SNC, length 150 and colour
        ' "401".
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^GRIL[0-1]{1}\.[0-9]{2}\.[0-9]{1}[A-Z]{3}[0-9]{3}\.[0-9]{1}(/[0-9]{3}){0,1}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = 0
            uOut.iLength = CInt(Mid(sCode, 14, 3))
            uOut.sType = Mid(sCode, 7, 4)
            uOut.sGrille = Mid(sCode, 11, 3)
            If sCode.Contains("/") = True Then uOut.sGrilleColor = Right(sCode, 3)
            csOut = New csGrille()
            Return True
        End If
        ' Frame layout with the same positions, except that the type is only the two digits at
        ' 7-8, 11-13 is the frame code, and up to two three-character tokens follow.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^FRM[LZ]{1}[0-1]{1}\.[0-9]{2}\.[0-9]{1}[A-Z]{3}[0-9]{3}\.[0-9]{1}(/[A-Z0-9]{3}){0,2}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = 0
            uOut.iLength = CInt(Mid(sCode, 14, 3))
            uOut.sType = Mid(sCode, 7, 2)
            uOut.sFrame = Mid(sCode, 11, 3)
            If sCode.Contains("/") = True Then
                Dim sTempParams As String()
                Dim sTemp As String
                ' Mid(sCode, 15) still starts with the last two length digits and the dot and
                ' digit after them, so element 0 of the split is that remainder and the loop skips
                ' it.
                sTempParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, 15), "/")
                If sTempParams.GetUpperBound(0) > 0 Then
                    For i As Integer = 1 To sTempParams.GetUpperBound(0)
                        sTemp = sTempParams(i)
                        Select Case sTemp
                            Case "ANA", "DMN", "DON", "DBN", "DMV", "DOV", "DBV", _
                    "RMN", "RMV", "RON", "RBN", "ROV", "RBV", "RNA", "RBL", "RDB", "RBR", "DNA", "DBL", _
                    "DDB", "DBR", "SNA", "SBL", "SDB", "SBR", "RSS", "SNC", "DNC"
                                uOut.sGrille = sTempParams(i)
                            Case Else
                                ' Numeric tokens are assigned by their order: one that comes
                                ' before any grille token becomes the frame colour, and one after
                                ' becomes the grille colour. Example: "/401/SNC" gives frame
                                ' colour 401, while "/SNC/402" gives grille colour 402.
                                If IsNumeric(sTempParams(i)) = True Then
                                    If uOut.sGrille = Nothing Then
                                        uOut.sFrameColor = sTempParams(i)
                                    Else : uOut.sGrilleColor = sTempParams(i)
                                    End If
                                End If
                        End Select
                    Next i
                End If
            End If
            ' Without a grille token the grille becomes "Нет" and no colour defaults apply. With
            ' one, an SNC or DNC grille and an FNC frame get "401" when their colour is still
            ' missing.
            If uOut.sGrille = Nothing Then
                uOut.sGrille = "Нет"
            Else
                If uOut.sGrilleColor = Nothing AndAlso (uOut.sGrille = "SNC" Or uOut.sGrille = "DNC") Then uOut.sGrilleColor = "401"
                If uOut.sFrameColor = Nothing AndAlso uOut.sFrame = "FNC" Then uOut.sFrameColor = "401"
            End If

            ' The fourth prefix letter, L or Z, picks the plain frame class or the Z-frame class.
            If Left(sCode, 4) = "FRML" Then csOut = New csFrame() Else csOut = New csZFrame()
            Return True
        End If
        ' Frame-and-grille layout: 11-13 is the grille code, and the frame is not read from the
        ' code but derived from the grille by the new object.
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^GAF[LZ]{1}[0-1]{1}\.[0-9]{2}\.[0-9]{1}[A-Z]{3}[0-9]{3}\.[0-9]{1}(/[A-Z0-9]{3}){0,2}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            uOut.iHeight = 0
            uOut.iLength = CInt(Mid(sCode, 14, 3))
            uOut.sType = Mid(sCode, 7, 2)
            uOut.sGrille = Mid(sCode, 11, 3)
            If sCode.Contains("/") = True Then
                Dim sTempParams As String()
                ' Splitting from the first slash gives an empty element 0. The first numeric token
                ' sets the grille colour; a second one moves that value to the frame colour and
                ' takes its place. Example: "/401/402" gives frame colour 401 and grille colour
                ' 402.
                sTempParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, InStr(sCode, "/")), "/")
                If sTempParams.GetUpperBound(0) > 0 Then
                    For i As Integer = 1 To sTempParams.GetUpperBound(0)
                        If IsNumeric(sTempParams(i)) = True Then
                            If uOut.sGrilleColor = Nothing Then
                                uOut.sGrilleColor = sTempParams(i)
                            Else
                                uOut.sFrameColor = uOut.sGrilleColor
                                uOut.sGrilleColor = sTempParams(i)
                            End If
                        End If
                    Next i
                End If
            End If
            If uOut.sGrilleColor = Nothing AndAlso (uOut.sGrille = "SNC" Or uOut.sGrille = "DNC") Then uOut.sGrilleColor = "401"

            If Left(sCode, 4) = "GAFL" Then csOut = New csFrame() Else csOut = New csZFrame()
            ' The object must exist before this call because the frame is asked of it. An FNC
            ' result that has no frame colour then inherits the grille colour.
            uOut.sFrame = csOut.StandartFrameForGrille(uOut.sGrille)
            If uOut.sFrame = "FNC" AndAlso uOut.sFrameColor = Nothing Then uOut.sFrameColor = uOut.sGrilleColor
            Return True
        End If

        ' Six-digit layout: positions 7-9 height, 10-12 length, 14-16 colour, and up to three
        ' tokens of one to three characters from 17. No type is read, so sType is set only by the
        ' prefix Cases below. Example: "ARIW1.030060.401/MM/CL" gives height 30, length 60, colour
        ' 401 and connection "MM/CL".
        If System.Text.RegularExpressions.Regex.IsMatch(sCode, "^[A-Z]{4}[0-1]{1}\.[0-9]{6}\.[0-9]{3}(/[\w]{1,3}){0,3}$", System.Text.RegularExpressions.RegexOptions.Compiled) = True Then
            Dim s As String = ""
            Dim sParams As String()
            Dim i As Integer
            Dim sTemp As String
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sColor = Mid(sCode, 14, 3)
            sParams = System.Text.RegularExpressions.Regex.Split(Mid(sCode, 17), "/")
            If sParams.GetUpperBound(0) > 0 Then
                For i = 1 To sParams.GetUpperBound(0)
                    sTemp = sParams(i)
                    Select Case sTemp
                        ' MM takes a following CL or CR as a second part, giving "MM/CL" or
                        ' "MM/CR". Otherwise, including when MM is the last token, it stands
                        ' alone.
                        Case "MM"
                            If i < sParams.GetUpperBound(0) Then
                                If sParams(i + 1) = "CL" Or sParams(i + 1) = "CR" Then
                                    uOut.sConnection = sParams(i) & "/" & sParams(i + 1)
                                Else : uOut.sConnection = sParams(i)
                                End If
                            Else : uOut.sConnection = sParams(i)
                            End If
                        ' Every other recognised connection token overwrites sConnection,
                        ' including a combined MM value set by an earlier token.
                        Case "18", "81", "45", "54", "27", "32", "67", "27", "72", "11", "88", "37", "62"
                            uOut.sConnection = sParams(i)
                        Case "41", "58", "51", "48", "22", "77", "EL", "MX"
                            uOut.sConnection = sParams(i)
                        Case "GR" : uOut.sVersion = "With Top Grille"
                        Case "L" : uOut.sVersion = "Left"
                        Case "R" : uOut.sVersion = "Right"
                    End Select
                Next i
            End If

            s = Left(sCode, 4)
            Select Case s
                Case "ACDW" : csOut = New csAccoladeDeco()
                Case "ACSW" : csOut = New csAccoladeSani()
                Case "APLW" : csOut = New csIguanaAplano()
                Case "ARIW" : csOut = New csAristocrat()
                Case "ARCW" : csOut = New csIguanaArco()
                Case "ANPW" : csOut = New csIguanaAngula()
                    ' The angle version comes from "/CR" and overwrites any L or R version text
                    ' from the loop.
                    If sCode.Contains("/CR") Then
                        uOut.sVersion = "Right Angle"
                    Else
                        uOut.sVersion = "Left Angle"
                    End If
                    ' "/MM" anywhere sets "MM", replacing any "MM/CL" or "MM/CR" built by the
                    ' token loop.
                    If sCode.Contains("/MM") Then uOut.sConnection = "MM"
                Case "APPW" : csOut = New csIguanaAplanoPlus()
                Case "GEHW" : csOut = New csGeoHorizontal()
                Case "GEVW" : csOut = New csGeoVertical()
                ' In the louvre, panel and space prefixes, the third letter (S or D) encodes
                ' single or double, and sType is set to the matching constant.
                Case "LHSF" : csOut = New csDecoLouvreHFS() : uOut.sType = RENDARIO_SINGLE
                Case "LHDF" : csOut = New csDecoLouvreHFS() : uOut.sType = RENDARIO_DOUBLE
                Case "LHSW" : csOut = New csDecoLouvreH() : uOut.sType = RENDARIO_SINGLE
                Case "LHDW" : csOut = New csDecoLouvreH() : uOut.sType = RENDARIO_DOUBLE
                Case "LVSW" : csOut = New csDecoLouvreV() : uOut.sType = RENDARIO_SINGLE
                Case "LVDW" : csOut = New csDecoLouvreV() : uOut.sType = RENDARIO_DOUBLE
                Case "LVSF" : csOut = New csDecoLouvreVFS() : uOut.sType = RENDARIO_SINGLE
                Case "LVDF" : csOut = New csDecoLouvreVFS() : uOut.sType = RENDARIO_DOUBLE
                Case "LVSS" : csOut = New csDecoLouvreVFSP() : uOut.sType = RENDARIO_SINGLE
                Case "LVDS" : csOut = New csDecoLouvreVFSP() : uOut.sType = RENDARIO_DOUBLE
                Case "PHSW" : csOut = New csDecoPanelH() : uOut.sType = RENDARIO_SINGLE
                Case "PHDW" : csOut = New csDecoPanelH() : uOut.sType = RENDARIO_DOUBLE
                Case "PHSF" : csOut = New csDecoPanelHFS() : uOut.sType = RENDARIO_SINGLE
                Case "PHDF" : csOut = New csDecoPanelHFS() : uOut.sType = RENDARIO_DOUBLE
                Case "PVSW" : csOut = New csDecoPanelV() : uOut.sType = RENDARIO_SINGLE
                Case "PVDW" : csOut = New csDecoPanelV() : uOut.sType = RENDARIO_DOUBLE
                Case "PVSF" : csOut = New csDecoPanelVFS() : uOut.sType = RENDARIO_SINGLE
                Case "PVDF" : csOut = New csDecoPanelVFS() : uOut.sType = RENDARIO_DOUBLE
                Case "PVSS" : csOut = New csDecoPanelVFSP() : uOut.sType = RENDARIO_SINGLE
                Case "PVDS" : csOut = New csDecoPanelVFSP() : uOut.sType = RENDARIO_DOUBLE
                Case "SVSW" : csOut = New csDecoSpace() : uOut.sType = RENDARIO_SINGLE
                Case "SVDW" : csOut = New csDecoSpace() : uOut.sType = RENDARIO_DOUBLE
                Case "SVSF" : csOut = New csDecoSpaceFS() : uOut.sType = RENDARIO_SINGLE
                Case "SVDF" : csOut = New csDecoSpaceFS() : uOut.sType = RENDARIO_DOUBLE
                Case "SVSS" : csOut = New csDecoSpaceFSP() : uOut.sType = RENDARIO_SINGLE
                Case "TETW" : csOut = New csTetra()
                Case "TWIW"
                    ' TWIW and PINW share this logic: "/BT" selects the BT class; otherwise the LR
                    ' class is used, with type LRF or LRW when such a token appears. "/012"
                    ' selects the stainless-steel version text, and anything else gets aluminium.
                    If sCode.Contains("/BT") Then
                        csOut = New csTwineBT()
                    Else
                        If sCode.Contains("/LRF") Then
                            uOut.sType = "LRF"
                        ElseIf sCode.Contains("/LRW") Then
                            uOut.sType = "LRW"
                        End If
                        csOut = New csTwineLR()
                    End If
                    If sCode.Contains("/012") Then
                        uOut.sVersion = "Stainless Steel" 'из-за названия I012
                    Else : uOut.sVersion = "Aluminium"
                    End If
                    Dim ColTemp() As String
                    ' Each entry starts with a three-digit code followed by a descriptive label.
                    ' The first entry whose code appears after a slash is stored whole as the
                    ' connection, so list order decides when several codes are present.
                    ColTemp = {"110 (медь Ø 10/1)", "112 (медь Ø 12/1)", "114 (медь Ø 14/1)", "115 (медь Ø 15/1)", "116 (медь Ø 16/1)", "118 (медь Ø 18/1)",
                               "212 (пл./т Ø 12/2)", "214 (пл./т Ø 14/2)", "219 (пл./т Ø 16/1.5)", "216 (пл./т Ø 16/2)", "217 (пл./т Ø 17/2)", "218 (пл./т Ø 18/2)",
                               "314 (м/п Ø 14/2)", "316 (м/п Ø 16/2)", "326 (м/п Ø 16/2.2)", "318 (м/п Ø 18/2)",
                               "501 (ст./т Ø 1/2"")", "504 (ст./т Ø 3/8"")"}
                    For Each col As String In ColTemp
                        If sCode.Contains("/" & Left(col, 3)) Then
                            uOut.sConnection = col
                            Exit For
                        End If
                    Next
                Case "PINW"
                    If sCode.Contains("/BT") Then
                        csOut = New csPinchBT()
                    Else
                        If sCode.Contains("/LRF") Then
                            uOut.sType = "LRF"
                        ElseIf sCode.Contains("/LRW") Then
                            uOut.sType = "LRW"
                        End If
                        csOut = New csPinchLR()
                    End If
                    If sCode.Contains("/012") Then
                        uOut.sVersion = "Stainless Steel"
                    Else : uOut.sVersion = "Aluminium"
                    End If
                    Dim ColTemp() As String
                    ' Same table and the same first-match lookup as in the TWIW Case.
                    ColTemp = {"110 (медь Ø 10/1)", "112 (медь Ø 12/1)", "114 (медь Ø 14/1)", "115 (медь Ø 15/1)", "116 (медь Ø 16/1)", "118 (медь Ø 18/1)",
                               "212 (пл./т Ø 12/2)", "214 (пл./т Ø 14/2)", "219 (пл./т Ø 16/1.5)", "216 (пл./т Ø 16/2)", "217 (пл./т Ø 17/2)", "218 (пл./т Ø 18/2)",
                               "314 (м/п Ø 14/2)", "316 (м/п Ø 16/2)", "326 (м/п Ø 16/2.2)", "318 (м/п Ø 18/2)",
                               "501 (ст./т Ø 1/2"")", "504 (ст./т Ø 3/8"")"}
                    For Each col As String In ColTemp
                        If sCode.Contains("/" & Left(col, 3)) Then
                            uOut.sConnection = col
                            Exit For
                        End If
                    Next
                Case "SVDS" : csOut = New csDecoSpaceFSP() : uOut.sType = RENDARIO_DOUBLE
                Case "APLW" : csOut = New csIguanaAplano()
                Case "ARCW" : csOut = New csIguanaArco()
                Case "ARPW" : csOut = New csIguanaArcoPlus()
                Case "CORW" : csOut = New csIguanaCircoCorner()
                Case "COPW" : csOut = New csIguanaCircoCornerPlus()
                Case "CIRF" : csOut = New csIguanaCircoFS()
                Case "CIPW" : csOut = New csIguanaCircoWallPlus()
                Case "CIRP" : csOut = New csIguanaCircoPC()
                Case "CIRW" : csOut = New csIguanaCircoWall()
                Case "CROW" : csOut = New csCrossroads()
                Case "VISW" : csOut = New csIguanaVisio()
                Case "VIPW" : csOut = New csIguanaVisioPlus()
                Case "NARW" : csOut = New csNarcis()
                Case "NAUW" : csOut = New csNautica()
                Case "SBAW" : csOut = New csSaniBasic()
                Case "SBOW" : csOut = New csSaniBow()
                Case "SLOW" : csOut = New csSaniLouvre()
                Case "SLOF" : csOut = New csSaniLouvreFS()
                Case "SLOS" : csOut = New csSaniLouvreFSP()
                Case "SPAW" : csOut = New csSaniPanel()
                Case "SPAF" : csOut = New csSaniPanelFS()
                Case "SPAS" : csOut = New csSaniPanelFSP()
                ' Colour field "009" selects the chrome Ronda classes, in the same way for the
                ' wall, free-standing and FSP prefixes.
                Case "SROW" : If uOut.sColor = "009" Then csOut = New csSaniRondaChrome() Else csOut = New csSaniRonda()
                Case "SROF" : If uOut.sColor = "009" Then csOut = New csSaniRondaChromeFS() Else csOut = New csSaniRondaFS()
                Case "SROS" : If uOut.sColor = "009" Then csOut = New csSaniRondaChromeFSP() Else csOut = New csSaniRondaFSP()
                ' Colour field "011" selects csTaboeSaniBSS. The S or D in the prefix then sets
                ' the single or double type.
                Case "TSSW" : If uOut.sColor = "011" Then csOut = New csTaboeSaniBSS() Else csOut = New csTaboeSani()
                    uOut.sType = RENDARIO_SINGLE
                Case "TSDW" : If uOut.sColor = "011" Then csOut = New csTaboeSaniBSS() Else csOut = New csTaboeSani()
                    uOut.sType = RENDARIO_DOUBLE
                Case "WAVW" : csOut = New csWave()
                ' An unlisted prefix clears both outputs and fails, even though the six-digit
                ' layout matched.
                Case Else : csOut = Nothing : uOut = Nothing : Return False
            End Select
            Return True
        End If

        ' Codes that matched no pattern are handled by prefix alone. These branches assume the
        ' fixed positions they read are present in the code.
        If Left$(sCode, 4) = "HEAW" Then
            ' HEAW maps a two-character size code at 10-11 to a fixed height and length, for
            ' example "0M" to 729 by 1454. An unknown size leaves both unset, while the colour and
            ' object are still set and True is returned.
            Dim s As String = Mid(sCode, 10, 2)
            Select Case s
                Case "0S" : uOut.iHeight = 538 : uOut.iLength = 778
                Case "0M" : uOut.iHeight = 729 : uOut.iLength = 1454
                Case "0L" : uOut.iHeight = 1040 : uOut.iLength = 2086
                Case "XL" : uOut.iHeight = 1351 : uOut.iLength = 2719
            End Select
            uOut.sColor = Mid(sCode, 13, 3)
            csOut = New csHeatwave() : Return True
        ElseIf Left$(sCode, 4) = "PLAW" Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            uOut.sType = Mid(sCode, 13, 2)
            uOut.sColor = Mid(sCode, 16, 3)

            ' PLAW colour codes are translated to names. Any other code returns False at once,
            ' without clearing uOut or csOut.
            Select Case uOut.sColor
                Case "WHI" : uOut.sColor = "White"
                Case "BLA" : uOut.sColor = "Black"
                Case "BOY" : uOut.sColor = "Boy"
                Case "GIR" : uOut.sColor = "Girl"
                Case "PIA" : uOut.sColor = "Piano"
                Case Else : Return False
            End Select

            Dim sSuffixes() As String
            ' Suffixes are tried in list order, and the first one found is stored without its
            ' leading slash, so "/FL/TPB" becomes "FL/TPB".
            sSuffixes = {"/L", "/R", "/FL/TPB", "/FR/TPB", "/WL/TPB", "/WR/TPB", "/FL/TPS", "/FR/TPS", "/WL/TPS", "/WR/TPS", _
                    "/FL/TPO", "/FR/TPO", "/WL/TPO", "/WR/TPO", "/WL/TIB", "/WR/TIB"}
            For Each sSuffix As String In sSuffixes
                If sCode.Contains(sSuffix) = True Then
                    uOut.sConnection = Right(sSuffix, sSuffix.Length - 1)
                    Exit For
                End If
            Next

            If sCode.Contains("/DBE") = False Then
                csOut = New csPlay()
            Else : csOut = New csPlayDBE()
            End If
            ' True is returned only when a suffix was found. Otherwise control leaves the If chain
            ' and the function ends with its default False, with csOut and the partly filled uOut
            ' still set.
            If uOut.sConnection <> Nothing Then Return True

        ElseIf Left$(sCode, 4) = "CROW" Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            ' CROW codes reach this point only when they did not match the six-digit layout. Only
            ' those containing "/RVS" are accepted, as csCrossroadsSS; other CROW codes return
            ' False with height and length already filled.
            If sCode.Contains("/RVS") Then
                csOut = New csCrossroadsSS() : Return True
            Else : Return False
            End If

        ElseIf Left$(sCode, 4) = "MOOW" Then
            uOut.iHeight = CInt(Mid(sCode, 7, 3))
            uOut.iLength = CInt(Mid(sCode, 10, 3))
            Dim sRals() As String
            ' The first listed RAL string found anywhere in the code becomes the colour. If none
            ' is found, the colour keeps the value passed in and the call still succeeds.
            sRals = {"RAL9016", "RAL9005", "RAL330-4", "RAL140-M", "RAL260-M"}
            For Each sRal As String In sRals
                If sCode.Contains(sRal) = True Then
                    uOut.sColor = sRal
                    Exit For
                End If
            Next
            csOut = New csMoon() : Return True

        ElseIf Left$(sCode, 4) = "UNIT" Then
            ' UNIT and UNIM differ only in the version text: both read a three-character type at
            ' 7-9 and fix the colour to "001".
            uOut.sType = Mid(sCode, 7, 3)
            uOut.sColor = "001"
            uOut.sVersion = "Стандартное"
            csOut = New csUnitHeater() : Return True

        ElseIf Left$(sCode, 4) = "UNIM" Then
            uOut.sType = Mid(sCode, 7, 3)
            uOut.sColor = "001"
            uOut.sVersion = "Модулирующее"
            csOut = New csUnitHeater() : Return True
        Else
            ' Any other prefix clears both outputs and fails.
            csOut = Nothing : uOut = Nothing : Return False
        End If
    End Function
End Module
