Imports System.Data.OleDb

Friend Module modDBs
    ''' <summary>
    ''' Each rule becomes one SQL condition in FindSearchParams. Any (0) matches no Case there, so
    ''' that column is not filtered. Between and Except are inclusive at both ends. NotLower reads
    ''' only sLowValue, NotHigher only sHighValue, and Equal reads sLowValue.
    ''' </summary>
    Public Enum SearchRules As Integer
        Any = 0
        Between = 1
        NotLower = 2
        NotHigher = 3
        Except = 4
        Equal = 5
    End Enum
    ''' <summary>
    ''' One filter for one column. For H, L, P and SP the values are spliced into the SQL text as
    ''' they are, so they must already be numeric literals with a dot decimal separator. For T they
    ''' are quoted as text.
    ''' </summary>
    Public Structure Params
        Public sLowValue As String
        Public sHighValue As String
        Public iType As SearchRules
    End Structure
    ''' <summary>
    ''' Product record returned by FindAccessDBCode, where dFullPrice is dPrice multiplied by
    ''' dFactor.
    ''' </summary>
    Public Structure DBFields
        Public sCode As String
        Public sName As String
        Public dPrice As Double
        Public dWeight As Double
        Public dPower As Double
        Public dNValue As Double
        Public iType As Integer
        Public dFactor As Double
        Public dFullPrice As Double
    End Structure
    Public Structure LotusFields
        Public sGroup As String
        Public sCode As String
        Public sName As String
        Public dPrice As Double
        Public sProducer As String
        Public sDiscount As String
        Public dWeight As Double
        Public iMinQuantity As Integer
        Public sMesure As String
        Public iCountInBox As Integer
        Public sSupplier As String
        Public sComments As String
        Public sOldCode As String
        Public sManCode As String
        Public iDiscount As Integer
        Public sModified As String
        Public sModifiedBy As String
        Public sDocID As String
        Public iWarning As Integer
    End Structure

    ''' <summary>
    ''' The provider replaces |DataDirectory| with the application's data directory when the
    ''' connection opens, so the database file is looked up there.
    ''' </summary>
    Private Const sCONN As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\Rendario.mdb;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

    ''' <summary>
    ''' One connection is shared by every query in this module. No method here opens or closes it,
    ''' and ExecuteReader needs an open connection, so it must be opened before any of these
    ''' functions run.
    ''' </summary>
    Public connection As New OleDbConnection(sCONN)

    ''' <summary>
    ''' Looks up one exact Code in JHL and fills sName and dPrice from the first matching row. When
    ''' nothing matches, it clears both outputs and returns False. On an exception it shows the
    ''' message and returns False, and any output already set stays set.
    ''' </summary>
    Public Function GetJHLCodes(sCode As String, _
                    ByRef sName As String, _
                    ByRef dPrice As Double) As Boolean
        Dim sSQL As String = "SELECT Name, Price FROM JHL WHERE Code = ?"
        Dim command As New OleDbCommand(sSQL, connection)
        ' OleDb binds ? markers by position and ignores the parameter name. A Nothing code is sent
        ' as an empty string, so it matches only rows whose Code is empty.
        command.Parameters.AddWithValue("@Code", If(sCode, ""))

        Dim dataReader As OleDbDataReader = Nothing
        Try
            dataReader = command.ExecuteReader
            If dataReader.Read Then
                sName = dataReader.Item(0).ToString
                ' The price goes through its string form, so CDbl parses it with the current
                ' culture. A DBNull price becomes "" and CDbl throws, which lands in the Catch and
                ' returns False after sName was already filled.
                dPrice = CDbl(dataReader.Item(1).ToString)
            Else
                sName = Nothing
                dPrice = 0
                dataReader.Close()
                Return False
            End If
            dataReader.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            If dataReader IsNot Nothing Then dataReader.Close()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns the distinct patterns in ascending order, growing the ByRef array by one element per
    ''' row. If the query returns no rows, sArray is left exactly as the caller passed it and True
    ''' is still returned.
    ''' </summary>
    Public Function GetSearchPatterns(ByRef sArray As String()) As Boolean
        Dim sSQL As String = "SELECT DISTINCT Pattern FROM Search ORDER BY " & _
            "Pattern Asc"
        Dim command As New OleDbCommand(sSQL, connection)

        Dim dataReader As OleDbDataReader
        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try

        Dim i As Integer = 0
        Try
            While dataReader.Read
                ' After k rows the upper bound is k-1. Each ReDim Preserve copies the array, so n
                ' rows mean n reallocations.
                ReDim Preserve sArray(i)
                sArray(i) = dataReader.Item(0).ToString
                i += 1
            End While
            dataReader.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns the distinct series, optionally limited to one pattern. No ORDER BY is used, so the
    ''' order is whatever the database returns. An empty result leaves sArray untouched, as in
    ''' GetSearchPatterns.
    ''' </summary>
    Public Function GetSearchSeries(ByVal sPattern As String, _
                        ByRef sArray As String()) As Boolean
        Dim sSQL As String = "SELECT DISTINCT Series FROM Search"
        Dim command As New OleDbCommand
        ' In Visual Basic string comparison Nothing equals "", so both Nothing and an empty
        ' pattern mean no filter.
        If sPattern <> Nothing Then
            sSQL += " WHERE Pattern = ?"
            command.Parameters.AddWithValue("@Pattern", sPattern)
        End If

        command.CommandText = sSQL
        command.Connection = connection
        Dim dataReader As OleDbDataReader

        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try

        Dim i As Integer = 0
        Try
            While dataReader.Read
                ReDim Preserve sArray(i)
                sArray(i) = dataReader.Item(0).ToString
                i += 1
            End While
            dataReader.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Both filters are always applied, and Nothing becomes "". The parameters are added Series
    ''' first, then Pattern, because that is the order of the ? markers.
    ''' </summary>
    Public Function GetSearchModels(ByVal sPattern As String, _
                        ByVal sSerie As String, _
                        ByRef sArray As String()) As Boolean
        Dim sSQL As String = "SELECT Model FROM Search WHERE Series = ?" & _
            " AND Pattern = ? ORDER BY Model Asc"
        Dim command As New OleDbCommand(sSQL, connection)
        command.Parameters.AddWithValue("@Series", If(sSerie, ""))
        command.Parameters.AddWithValue("@Pattern", If(sPattern, ""))
        Dim dataReader As OleDbDataReader

        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try

        Dim i As Integer = 0
        Try
            While dataReader.Read
                ReDim Preserve sArray(i)
                sArray(i) = dataReader.Item(0).ToString
                i += 1
            End While
            dataReader.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            sArray = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Works in two phases. First it reads Prefix/Suffix rows from Search, narrowed by series,
    ''' model and pattern, and turns each into a LIKE pattern for Code. Then it runs one product
    ''' query per pattern with the five column filters and appends every hit to uTable. It returns
    ''' True only when at least one row was collected, and False when Search has no match, any
    ''' prefix is empty, or any query fails.
    ''' </summary>
    Public Function FindSearchParams(sPattern As String, _
                         sSerie As String, _
                         sModel As String, _
                         iColor As Integer, _
                         uH As Params, _
                         uL As Params, _
                         uT As Params, _
                         uP As Params, _
                         uSP As Params, _
                         ByRef uTable As DataTable) As Boolean

        Dim sSearchPrefix As String = Nothing
        Dim sSearchSuffix As String = Nothing
        ' The columns are C1 code, C2 name, C3 price times group factor, C4 power and C5 weight.
        ' FindAnyAccessDBCode uses the same layout.
        uTable = New DataTable
        uTable.Columns.Add("C1", GetType(String))
        uTable.Columns.Add("C2", GetType(String))
        uTable.Columns.Add("C3", GetType(Double))
        uTable.Columns.Add("C4", GetType(Double))
        uTable.Columns.Add("C5", GetType(Double))

        'BUILDING SEARCHING QUERY
        Dim command As New OleDbCommand
        Dim sSQL As String = "SELECT Prefix, Suffix FROM Search"
        ' If a model is given, it filters on Series and Model, with a Nothing series sent as ''.
        ' If only a series is given, it filters on Series. With neither, it adds no WHERE. Pattern
        ' is added last in both text and parameters, so the positional binding stays aligned.
        If sModel = Nothing Then
            If sSerie <> Nothing Then
                sSQL &= " WHERE Series = ?"
                command.Parameters.AddWithValue("@Series", sSerie)
            End If
        Else
            sSQL &= " WHERE (Series = ? AND Model = ?)"
            command.Parameters.AddWithValue("@Series", If(sSerie, ""))
            command.Parameters.AddWithValue("@Model", sModel)
        End If
        If sPattern <> Nothing Then
            ' A WHERE already exists exactly when a series or a model was given, so the pattern is
            ' joined with AND; otherwise it opens the WHERE.
            If sSerie <> Nothing OrElse sModel <> Nothing Then
                sSQL &= " AND (Pattern = ?)"
            Else
                sSQL &= " WHERE (Pattern = ?)"
            End If
            command.Parameters.AddWithValue("@Pattern", sPattern)
        End If

        command.CommandText = sSQL
        command.Connection = connection
        Dim dataReader As OleDbDataReader
        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        'FOUND ALL PREFIXES AND SUFFIXES
        Dim sColor As String = Nothing
        ' iColor 1 appends "0." and 2 appends "1." to every prefix. Any other value leaves sColor
        ' Nothing, and concatenating Nothing adds nothing.
        Select Case iColor
            Case 1
                sColor = "0."
            Case 2
                sColor = "1."
        End Select
        Dim sSearchPrefixes() As String = Nothing
        Dim i As Integer = 0
        ' No matching Search rows means there are no patterns to try, so the function returns
        ' before touching the product tables.
        If Not dataReader.HasRows Then
            dataReader.Close()
            Return False
        End If
        While dataReader.Read
            Try
                sSearchPrefix = dataReader.Item(0).ToString
                sSearchSuffix = dataReader.Item(1).ToString
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                dataReader.Close()
                Return False
            End Try
            ' A DBNull prefix reads as "", which equals Nothing here. One such row aborts the
            ' whole search with False, even if earlier rows were fine.
            If sSearchPrefix = Nothing Then
                dataReader.Close()
                Return False
            End If
            ' Example: prefix "AB", color 1 and suffix "X" give "AB0.%X". Suffix "!X" gives
            ' "AB0.%' AND NOT Code LIKE '%X%", which inside the quotes of the next query reads
            ' Code LIKE 'AB0.%' AND NOT Code LIKE '%X%'.
            sSearchPrefix &= sColor
            ReDim Preserve sSearchPrefixes(i)
            sSearchPrefixes(i) = sSearchPrefix & "%"
            If sSearchSuffix <> Nothing Then
                If sSearchSuffix.Contains("!") = True Then
                    sSearchSuffix = sSearchSuffix.Replace("!", "")
                    sSearchPrefixes(i) &= "' AND NOT Code LIKE '%" & sSearchSuffix & "%"
                Else
                    sSearchPrefixes(i) &= sSearchSuffix
                End If
            End If
            i += 1
        End While
        ' The reader must be closed before the per-pattern queries, because a connection allows
        ' only one open data reader at a time.
        dataReader.Close()

        'SEARCHING OF PARAMETERS
        Dim sDelta As String = modCommon.dDelta.ToString
        ' Replacing commas with dots keeps the delta a valid SQL number in cultures that write
        ' decimals with a comma.
        sDelta = Replace(sDelta, ",", ".")
        ' Each pattern gets its own query, and its rows are appended after those of earlier
        ' patterns.
        For i = 0 To sSearchPrefixes.GetUpperBound(0)
            sSQL = "SELECT Rendario.Code, Rendario.Name, Rendario.Price, " & _
                "Rendario.Power, Rendario.Weight, Groups.Factor " & _
                "FROM Rendario INNER JOIN Groups ON Rendario.Type = Groups.Id " & _
                "WHERE Code LIKE '" & sSearchPrefixes(i) & "'"

            'BUILD SEARCHING QUERY: H
            Select Case uH.iType
                ' H values are inserted unquoted, so they are compared as numbers.
                Case SearchRules.NotLower
                    sSQL &= " AND H >= " & uH.sLowValue
                Case SearchRules.NotHigher
                    sSQL &= " AND H <= " & uH.sHighValue
                Case SearchRules.Between
                    sSQL &= " AND (H BETWEEN " & uH.sLowValue & _
                                " AND " & uH.sHighValue & ")"
                Case SearchRules.Except
                    sSQL &= " AND NOT (H BETWEEN " & uH.sLowValue & _
                                " AND " & uH.sHighValue & ")"
                Case SearchRules.Equal
                    sSQL &= " AND H = " & uH.sLowValue
            End Select

            'BUILD SEARCHING QUERY: L
            Select Case uL.iType
                Case SearchRules.NotLower
                    sSQL &= " AND L >= " & uL.sLowValue
                Case SearchRules.NotHigher
                    sSQL &= " AND L <= " & uL.sHighValue
                Case SearchRules.Between
                    sSQL &= " AND (L BETWEEN " & uL.sLowValue & _
                                " AND " & uL.sHighValue & ")"
                Case SearchRules.Except
                    sSQL &= " AND NOT (L BETWEEN " & uL.sLowValue & _
                            " AND " & uL.sHighValue & ")"
                Case SearchRules.Equal
                    sSQL &= " AND L = " & uL.sLowValue
            End Select

            'BUILDING SEARCHING QUERY: T
            Select Case uT.iType
                Case SearchRules.NotLower
                    ' T is compared as text, so its values are quoted and any single quote is
                    ' doubled to keep the literal intact. Text ordering means "10" sorts before
                    ' "9".
                    sSQL &= " AND T >= '" & Replace(uT.sLowValue, "'", "''") & "'"
                Case SearchRules.NotHigher
                    sSQL &= " AND T <= '" & Replace(uT.sHighValue, "'", "''") & "'"
                Case SearchRules.Between
                    sSQL &= " AND (T BETWEEN '" & Replace(uT.sLowValue, "'", "''") & _
                                "' AND '" & Replace(uT.sHighValue, "'", "''") & "')"
                Case SearchRules.Except
                    sSQL &= " AND NOT (T BETWEEN '" & Replace(uT.sLowValue, "'", "''") & _
                            "' AND '" & Replace(uT.sHighValue, "'", "''") & "')"
                Case SearchRules.Equal
                    sSQL &= " AND T = '" & Replace(uT.sLowValue, "'", "''") & "'"
            End Select

            'BUILDING SEARCHING QUERY: P
            Select Case uP.iType
                Case SearchRules.NotLower
                    ' The power filter names Rendario.Power explicitly so that the delta rewrite
                    ' below also reaches these conditions.
                    sSQL &= " AND Rendario.Power >= " & uP.sLowValue
                Case SearchRules.NotHigher
                    sSQL &= " AND Rendario.Power <= " & uP.sHighValue
                Case SearchRules.Between
                    sSQL &= " AND (Rendario.Power BETWEEN " & uP.sLowValue & _
                                " AND " & uP.sHighValue & ")"
                Case SearchRules.Except
                    sSQL &= " AND NOT (Rendario.Power BETWEEN " & uP.sLowValue & _
                                " AND " & uP.sHighValue & ")"
                Case SearchRules.Equal
                    sSQL &= " AND Rendario.Power = " & uP.sLowValue
            End Select

            'BUILDING SEARCHING QUERY: SP
            Select Case uSP.iType
                ' Price is unqualified and refers to the base price before the group factor, not
                ' the C3 value shown.
                Case SearchRules.NotLower
                    sSQL &= " AND Price >= " & uSP.sLowValue
                Case SearchRules.NotHigher
                    sSQL &= " AND Price <= " & uSP.sHighValue
                Case SearchRules.Between
                    sSQL &= " AND (Price BETWEEN " & uSP.sLowValue & _
                                " AND " & uSP.sHighValue & ")"
                Case SearchRules.Except
                    sSQL &= " AND NOT (Price BETWEEN " & uSP.sLowValue & _
                                " AND " & uSP.sHighValue & ")"
                Case SearchRules.Equal
                    sSQL &= " AND Price = " & uSP.sLowValue
            End Select

            'REFRESH POWER WITH THE DELTA VALUE
            If sDelta <> "50" Then
                sSQL = sSQL.Replace("Rendario.Power", _
                            "(Rendario.Power * (" & sDelta & "/50) ^ Rendario.NValue)")
            End If

            'OVERALL SEARCHING OF PARAMETERS
            Dim command2 As OleDbCommand
            ' The first reader was closed earlier, so the shared connection can run this query.
            Try
                command2 = New OleDbCommand(sSQL, connection)
                dataReader = command2.ExecuteReader
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                ' Rows appended for earlier patterns stay in uTable even though False is returned.
                Return False
            End Try

            'READ DATA
            Dim sCode, sName As String
            Dim dH, dPower, dPrice, dWeight, dFactor As Double
            ' A pattern with no products is skipped rather than treated as an error.
            If Not dataReader.HasRows Then
                dataReader.Close()
                Continue For
            End If
            While dataReader.Read
                If Not IsDBNull(dataReader.Item(0)) Then
                    sCode = dataReader.Item(0).ToString
                Else
                    sCode = Nothing
                End If
                If Not IsDBNull(dataReader.Item(1)) Then
                    sName = dataReader.Item(1).ToString
                Else
                    sName = Nothing
                End If
                If Not IsDBNull(dataReader.Item(2)) Then
                    dPrice = CDbl(dataReader.Item(2))
                Else
                    dPrice = 0
                End If
                If Not IsDBNull(dataReader.Item(3)) Then
                    dPower = CDbl(dataReader.Item(3))
                Else
                    dPower = 0
                End If
                ' Rounds half away from zero to a whole number, so 1548.5 becomes 1549.
                dPower = Math.Round(dPower, 0, MidpointRounding.AwayFromZero)
                If Not IsDBNull(dataReader.Item(4)) Then
                    dWeight = CDbl(dataReader.Item(4))
                Else
                    dWeight = 0
                End If
                ' A missing group factor defaults to 1, which leaves the price unchanged.
                If Not IsDBNull(dataReader.Item(5)) Then
                    dFactor = CDbl(dataReader.Item(5))
                Else
                    dFactor = 1
                End If
                ' Example: price 12.34 and factor 1.5 give 18.51, stored as 18.5.
                dH = dPrice * dFactor
                dH = Math.Round(dH, 1, MidpointRounding.AwayFromZero)
                uTable.Rows.Add(sCode, sName, dH, dPower, dWeight)
                ' DoEvents lets the window process messages during long reads, so other UI events
                ' can run while this loop is still going.
                Application.DoEvents()
            End While
            dataReader.Close()
        Next

        ' True only when at least one row was collected across all patterns.
        If uTable.Rows.Count < 1 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Exact lookup of one code, joined with its group. When the code is not found, it returns a
    ''' record with sCode Nothing and all numbers 0. When the query itself fails, Exit Function
    ''' returns the default DBFields, with Nothing strings and zeros. Name and price must both read,
    ''' or the whole record is cleared. Each later field falls back to 0 on its own.
    ''' </summary>
    Public Function FindAccessDBCode(sCode As String) As DBFields
        Dim sSQL As String = "SELECT Rendario.Name, " & _
            "Rendario.Price, Rendario.Power, " & _
            "Rendario.Weight, Rendario.NValue, Rendario.Type, Groups.Factor " & _
            "FROM Rendario INNER JOIN Groups ON Rendario.Type = Groups.Id " & _
            "WHERE Code = ?"
        Dim command As New OleDbCommand(sSQL, connection)
        command.Parameters.AddWithValue("@Code", If(sCode, ""))

        Dim sName As String
        Dim dBox, dWeight, dPower, dNValue, dFactor, dFullBox As Double
        Dim iType As Integer
        Dim dataReader As OleDbDataReader = Nothing

        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

            sCode = Nothing
            sName = Nothing
            dPower = 0 : dBox = 0 : dWeight = 0
            dNValue = 0 : iType = 0 : dFactor = 0
            dFullBox = 0
            Exit Function
        End Try

        If dataReader.Read Then
            Try
                sCode = sCode
                sName = dataReader.Item(0).ToString
                ' A DBNull price becomes "" and CDbl throws, sending control to the Catch that
                ' clears the record.
                dBox = CDbl(dataReader.Item(1).ToString)
            Catch ex As Exception
                sCode = Nothing
                sName = Nothing
                dPower = 0 : dBox = 0 : dWeight = 0
                dNValue = 0 : iType = 0 : dFactor = 0
                dFullBox = 0
                dataReader.Close()
                Exit Function
            End Try
            Try
                dPower = CDbl(dataReader.Item(2).ToString)
            Catch ex As Exception
                dPower = 0
            End Try
            Try
                dWeight = CDbl(dataReader.Item(3).ToString)
            Catch ex As Exception
                dWeight = 0
            End Try
            Try
                dNValue = CDbl(dataReader.Item(4).ToString)
            Catch ex As Exception
                dNValue = 0
            End Try
            Try
                iType = CInt(dataReader.Item(5).ToString)
            Catch ex As Exception
                iType = 0
            End Try
            ' Unlike the search functions, a missing factor falls back to 0 here, which makes the
            ' full price 0.
            Try
                dFactor = CDbl(dataReader.Item(6).ToString)
            Catch ex As Exception
                dFactor = 0
            End Try
            ' Not rounded, unlike the one-decimal price in the search tables.
            dFullBox = dBox * dFactor
        Else
            sCode = Nothing
            sName = Nothing
            dPower = 0 : dBox = 0 : dWeight = 0
            dNValue = 0 : iType = 0 : dFactor = 0
            dFullBox = 0
        End If
        ' Any error from closing is ignored, so the record is still returned.
        Try
            dataReader.Close()
        Catch ex As Exception
        End Try

        Dim uData As DBFields
        ' When a row is found, sCode is the argument as passed, not the value stored in the
        ' database.
        uData.sCode = sCode
        uData.sName = sName
        uData.dPower = dPower
        uData.dPrice = dBox
        uData.dWeight = dWeight
        uData.dNValue = dNValue
        uData.iType = iType
        uData.dFactor = dFactor
        uData.dFullPrice = dFullBox
        Return uData
    End Function
    ''' <summary>
    ''' Substring search on Code or Name, sorted by code then name, filling the same five-column
    ''' table as FindSearchParams. It returns False when the query fails or finds nothing.
    ''' </summary>
    Public Function FindAnyAccessDBCode(ByRef sCode As String, _
                            ByRef uTable As DataTable) As Boolean

        Dim sSQL As String = "SELECT Rendario.Code, Rendario.Name, " & _
            "Rendario.Price, Rendario.Power, Rendario.Weight, Rendario.NValue, " & _
            "Groups.Factor " & _
            "FROM Rendario INNER JOIN Groups ON Rendario.Type = Groups.Id " & _
            "WHERE (Code LIKE ?) OR (Name LIKE ?) ORDER by Code Asc, Name Asc"

        uTable = New DataTable
        uTable.Columns.Add("C1", GetType(String))
        uTable.Columns.Add("C2", GetType(String))
        uTable.Columns.Add("C3", GetType(Double))
        uTable.Columns.Add("C4", GetType(Double))
        uTable.Columns.Add("C5", GetType(Double))

        Dim command As New OleDbCommand(sSQL, connection)
        ' Wrapping the text in % makes a contains-match, so "12" matches "A120". A Nothing input
        ' gives "%%", which matches every non-null value, and any % or _ typed by the user also
        ' acts as a wildcard.
        command.Parameters.AddWithValue("@Code", "%" & sCode & "%")
        command.Parameters.AddWithValue("@Name", "%" & sCode & "%")

        Dim sName, sAddName As String
        Dim dBox, dWeight, dPower, dSNValue, dFactor, dFullBox As Double
        Dim dataReader As OleDbDataReader

        Try
            dataReader = command.ExecuteReader
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        If Not dataReader.HasRows Then
            dataReader.Close()
            Return False
        End If
        While dataReader.Read
            ' sName receives the Code column and sAddName the Name column, matching C1 and C2.
            If Not IsDBNull(dataReader.Item(0)) Then
                sName = dataReader.Item(0).ToString
            Else
                sName = Nothing
            End If
            If Not IsDBNull(dataReader.Item(1)) Then
                sAddName = dataReader.Item(1).ToString
            Else
                sAddName = Nothing
            End If
            If Not IsDBNull(dataReader.Item(2)) Then
                dBox = CDbl(dataReader.Item(2))
            Else
                dBox = 0
            End If
            If Not IsDBNull(dataReader.Item(3)) Then
                dPower = CDbl(dataReader.Item(3))
            Else
                dPower = 0
            End If
            If Not IsDBNull(dataReader.Item(4)) Then
                dWeight = CDbl(dataReader.Item(4))
            Else
                dWeight = 0
            End If
            If Not IsDBNull(dataReader.Item(5)) Then
                dSNValue = CDbl(dataReader.Item(5))
            Else
                dSNValue = 0
            End If
            If Not IsDBNull(dataReader.Item(6)) Then
                dFactor = CDbl(dataReader.Item(6))
            Else
                dFactor = 1
            End If

            ' Power is always rescaled here, even at delta 50 where the factor is 1. Example:
            ' delta 60, NValue 1.3 and power 800 give 800*1.2675 = 1014.0, stored as 1014.
            dPower *= (modCommon.dDelta / 50) ^ dSNValue
            dPower = Math.Round(dPower, 0, MidpointRounding.AwayFromZero)
            ' Example: box price 10 and factor 1.25 give 12.5, rounded half away from zero to one
            ' decimal.
            dFullBox = dBox * dFactor
            dFullBox = Math.Round(dFullBox, 1, MidpointRounding.AwayFromZero)
            uTable.Rows.Add(sName, sAddName, dFullBox, dPower, dWeight)
            Application.DoEvents()
        End While
        ' Errors from closing are ignored, so True is returned once the rows are in the table.
        Try
            dataReader.Close()
        Catch ex As Exception
        End Try
        Return True
    End Function
End Module
