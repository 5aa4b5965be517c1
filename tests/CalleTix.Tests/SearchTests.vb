''' <summary>
''' Tests for the search window and the search functions beneath it. They cover the rule lists and
''' which bound boxes each rule opens, code search with power at another ∆T, the grid's column
''' layout, and FindSearchParams with each rule on length and on power. TestEnv.Start opens the
''' database and sets ∆T back to 50, so a test that changes modCommon.dDelta leaves it for the next
''' Start to reset. The Rule and Lengths helpers build Params and read lengths from the found rows,
''' so each rule's result is checked against the same filter applied to the Any result.
''' </summary>
Public Class SearchTests

    <Fact>
    Public Sub RuleListsMapToTheSearchRulesThatFindSearchParamsReads()
        TestEnv.Start()
        Dim f As New frmSearch
        f.Show()
        ' All five lists must hold the same six rules in this order, because the order must match
        ' the SearchRules values used as indexes below.
        Dim sExpected() As String = {"Не имеет значения", "В диапазоне", "Не менее", "Не более", "Исключая диапазон", "Имеет значение"}
        For Each uList As ComboBox In {f.cmbHeight, f.cmbLength, f.cmbType, f.cmbPower, f.cmbSPrice}
            Assert.Equal(sExpected, uList.Items.Cast(Of String)().ToArray())
        Next
        ' Which bounds a rule reads in FindSearchParams is which boxes the form opens for it.
        Dim uOpen As New Dictionary(Of SearchRules, Boolean()) From {
            {SearchRules.Any, {False, False}}, {SearchRules.Between, {True, True}},
            {SearchRules.NotLower, {True, False}}, {SearchRules.NotHigher, {False, True}},
            {SearchRules.Except, {True, True}}, {SearchRules.Equal, {True, False}}}
        For Each uRule In uOpen
            ' The enum value is used directly as the list index.
            f.cmbPower.SelectedIndex = uRule.Key
            Assert.Equal(uRule.Value, {f.txtPowerFrom.Enabled, f.txtPowerTo.Enabled})
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub CodeSearchFindsRowsAndPowerFollowsDeltaT()
        TestEnv.Start()
        Dim uAt50 As DataTable = Nothing, uAt70 As DataTable = Nothing
        ' Lower-case input must find the same rows as the upper-case search below.
        Assert.True(FindAnyAccessDBCode("temw0.020040", uAt50))
        modCommon.dDelta = 70
        Assert.True(FindAnyAccessDBCode("TEMW0.020040", uAt70))
        ' Rows are compared by index, so both searches must return them in the same order.
        Assert.Equal(uAt50.Rows.Count, uAt70.Rows.Count)
        For i As Integer = 0 To uAt50.Rows.Count - 1
            Dim uRow As DBFields = FindAccessDBCode(uAt50.Rows(i)(0))
            Assert.StartsWith("TEMW0.020040", uAt50.Rows(i)(0))
            ' Column 3 holds power rounded to whole watts, away from zero; at 70 it is multiplied
            ' by 1.4^n. For example, 500 W with n = 1.3 gives 500 × 1.549 ≈ 774.
            Assert.Equal(Math.Round(uRow.dPower, MidpointRounding.AwayFromZero), uAt50.Rows(i)(3))
            Assert.Equal(Math.Round(uRow.dPower * 1.4 ^ uRow.dNValue, MidpointRounding.AwayFromZero), uAt70.Rows(i)(3))
            ' Column 2 holds the full price rounded to one decimal.
            Assert.Equal(Math.Round(uRow.dFullPrice, 1, MidpointRounding.AwayFromZero), uAt50.Rows(i)(2))
        Next
        Dim uNone As DataTable = Nothing
        ' No match returns False here, unlike FindAny_Lotus_Table, which returns True with a
        ' Nothing table.
        Assert.False(FindAnyAccessDBCode("NO-SUCH-CODE", uNone))
    End Sub

    <Fact>
    Public Sub SearchWindowShowsEveryColumnWhole()
        TestEnv.Start()
        Dim f As New frmSearch
        f.Show()
        ' Lets the form process the messages pending from Show before the search runs.
        Application.DoEvents()
        f.txtSearch.Text = "TEMW0.0200"
        ' cmdFind_Click is Private, so it is called through reflection with a Nothing sender.
        TestEnv.Raise(f, "cmdFind_Click", EventArgs.Empty)
        Dim uColumns = f.dgrSearch.Columns.Cast(Of DataGridViewColumn)()
        Assert.Equal({"Код", "Наименование", "Цена, €", "W (50)", "Вес, кг"}, uColumns.Select(Function(c) c.HeaderText))
        ' Each column must be at least as wide as its header text in the header font, and together
        ' the columns must fit in the grid's client width.
        Assert.All(uColumns, Sub(c) Assert.True(c.Width >= TextRenderer.MeasureText(c.HeaderText, f.dgrSearch.ColumnHeadersDefaultCellStyle.Font).Width, c.HeaderText))
        Assert.True(uColumns.Sum(Function(c) c.Width) <= f.dgrSearch.ClientSize.Width)
        f.Close()
    End Sub

    ''' <summary>
    ''' Unused bounds default to "0"; the values stay strings, as the form's text boxes would give
    ''' them.
    ''' </summary>
    Private Shared Function Rule(ByVal iType As SearchRules, Optional ByVal sLow As String = "0", Optional ByVal sHigh As String = "0") As Params
        Return New Params With {.iType = iType, .sLowValue = sLow, .sHighValue = sHigh}
    End Function

    ''' <summary>
    ''' Searches Tempo Wall in the low-radiator group with uL in the second rule slot and uP in the
    ''' fourth, the slot the power test below uses for power.
    ''' </summary>
    Private Shared Function Lengths(ByVal uL As Params, Optional ByVal uP As Params = Nothing) As List(Of Integer)
        Dim uTable As DataTable = Nothing
        Dim uAny As Params = Rule(SearchRules.Any)
        ' When uP has iType 0 it is replaced by the Any rule, so leaving it out adds no power
        ' limit; a failed search gives an empty list.
        If Not FindSearchParams("Низкие радиаторы", "Tempo", "Tempo Wall", 1, uAny, uL, uAny, If(uP.iType = 0, uAny, uP), uAny, uTable) Then
            Return New List(Of Integer)
        End If
        ' Each row's full code is looked up, and the length is read as three characters from
        ' position 10.
        Return uTable.Rows.Cast(Of DataRow).Select(Function(r) FindAccessDBCode(r(0).ToString)).Select(Function(d) CInt(Mid(d.sCode, 10, 3))).ToList()
    End Function

    <Fact>
    Public Sub ParameterRulesSelectTheirRows()
        TestEnv.Start()
        Dim uAll As List(Of Integer) = Lengths(Rule(SearchRules.Any))
        Assert.NotEmpty(uAll)
        ' Between includes both bounds and Except excludes both; together they split the Any
        ' result with no overlap.
        Assert.Equal(uAll.Where(Function(l) l >= 40 AndAlso l <= 60), Lengths(Rule(SearchRules.Between, "40", "60")))
        Assert.Equal(uAll.Where(Function(l) l < 40 OrElse l > 60), Lengths(Rule(SearchRules.Except, "40", "60")))
        Assert.Equal(uAll.Where(Function(l) l >= 100), Lengths(Rule(SearchRules.NotLower, "100")))
        ' NotHigher reads only the high bound, so the low one is skipped.
        Assert.Equal(uAll.Where(Function(l) l <= 100), Lengths(Rule(SearchRules.NotHigher, , "100")))
        Assert.Equal(uAll.Where(Function(l) l = 100), Lengths(Rule(SearchRules.Equal, "100")))
    End Sub

    <Fact>
    Public Sub PowerRuleComparesThePowerAtDeltaT()
        TestEnv.Start()
        Dim uTable As DataTable = Nothing, uAny As Params = Rule(SearchRules.Any)
        modCommon.dDelta = 70
        ' With no group and 0 in the fourth argument, the rule asks for at least 1000 W with ∆T at
        ' 70.
        Assert.True(FindSearchParams(Nothing, "Tempo", "Tempo Wall", 0, uAny, uAny, uAny, Rule(SearchRules.NotLower, "1000"), uAny, uTable))
        For Each uRow As DataRow In uTable.Rows
            Dim uDB As DBFields = FindAccessDBCode(uRow(0).ToString)
            ' Every row must meet 1000 W after conversion to ∆T 70, and column 3 shows that
            ' converted value.
            Assert.True(uDB.dPower * 1.4 ^ uDB.dNValue >= 1000)
            Assert.Equal(Math.Round(uDB.dPower * 1.4 ^ uDB.dNValue, MidpointRounding.AwayFromZero), uRow(3))
        Next
        ' At least one row has a 50 ºC power below 1000, which shows the rule compares the
        ' converted power, not the stored one.
        Assert.Contains(uTable.Rows.Cast(Of DataRow), Function(r) FindAccessDBCode(r(0).ToString).dPower < 1000)
    End Sub
End Class
