Imports System.Text.RegularExpressions

Public Class PricingTests

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub FindPricesTheDefaultSelectionOfEachTab(ByVal iGroup As Integer)
        ' Runs once for each of the four tabs; Find must price each tab's default selection.
        Dim f As frmMain = MainOn(iGroup)
        Dim sPage As String = Find(f)
        Assert.DoesNotContain("не найден", sPage)
        Assert.NotEqual("", Cell(sPage, "Код"))
        ' The price may use a comma or a dot as the decimal separator, so both are allowed before
        ' the euro sign.
        Assert.Matches("^\d+,?\.?\d* €$", Cell(sPage, "Цена"))
        Assert.Contains("Алгоритм расчета", sPage)
        f.Close()
    End Sub

    <Fact>
    Public Sub NonStandardColourAndNSAddTheirSurcharges()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Strada"
        Dim sStandard As String = Find(f)
        f.cmbColor.SelectedItem = "201"
        f.cbxNS.Checked = True
        Dim sSpecial As String = Find(f)
        Dim sName As String = Nothing, dColour As Double, dNS As Double
        ' Both surcharges are read from JHL codes; the NS code is built from the selected type
        ' plus "/NS".
        Assert.True(GetJHLCodes("JHL.OTHERCOLOR", sName, dColour))
        Assert.True(GetJHLCodes("JHL." & f.cmbType.Text & "/NS", sName, dNS))
        Assert.Contains(".201", Cell(sSpecial, "Код"))
        ' Val reads only a dot as the decimal separator, so commas are replaced first; the last
        ' argument is the precision in decimal places. For example, a standard price of 100,00
        ' with surcharges of 15 and 20 must give 135.
        Assert.Equal(Val(Cell(sStandard, "Цена").Replace(",", ".")) + dColour + dNS, Val(Cell(sSpecial, "Цена").Replace(",", ".")), 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub CanalPlusMetalFSDescribesThePartitionsItPrices()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Canal Plus Metal"
        f.cmbVersion.SelectedItem = "R 0.58 FS"
        ' The length goes in as typed text, as a user would enter it.
        f.cmbLength.Text = "150"
        ' The exchanger and partitions are 20 cm shorter than the housing, down to a catalogue step.
        Assert.Contains("2 разделительные перегородки (55020.020120) x 120 см", Find(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeltaDialogShowsTheDeltaTItAccepts()
        TestEnv.Start()
        Dim f As New frmDelta
        f.Show()
        ' The label must be tall enough to show all of its text.
        Assert.True(f.lblDelta.Height >= f.lblDelta.PreferredHeight)
        ' Input that is not a number shows the data-error text and disables OK.
        f.txtT1.Text = "9a"
        Assert.EndsWith("ошибка данных!", f.lblDelta.Text)
        Assert.False(f.OK_Button.Enabled)
        f.txtT1.Text = "90"
        f.OK_Button.PerformClick()
        ' The dialog writes its result to the shared modCommon.dDelta, which later searches read.
        Assert.Equal(67.5, modCommon.dDelta)
        f.Close()
    End Sub

    <Fact>
    Public Sub PowerFollowsDeltaT()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Tempo Wall"
        Dim sAt50 As String = Cell(Find(f), "Мощность, Вт")
        Dim dBase As Double = Val(sAt50)
        ' At ∆T 70, the page shows the converted power first and the 50 ºC power after it.
        modCommon.dDelta = 70
        Dim sAt70 As String = Cell(Find(f), "Мощность, Вт")
        ' The exponent comes from the database row found by the search code built from the form's
        ' current selections.
        Dim uRow As DBFields = FindAccessDBCode(f.uRendario(f.iClassIndex).Make_Search_Code(New csRendario.IN_PRODUCT_DESC With {
            .sType = f.cmbType.Text, .iHeight = CInt(f.cmbHeight.Text), .iLength = CInt(f.cmbLength.Text), .sColor = f.cmbColor.Text}))
        ' Expected power is base × (70/50)^n, formatted with "0" to whole watts.
        Assert.StartsWith(Format(dBase * 1.4 ^ uRow.dNValue, "0") & " (∆T = 70 ºC); " & Format(dBase, "0") & " (∆T = 50 ºC)", sAt70)
        f.Close()
    End Sub

    <Fact>
    Public Sub RalColourWarnsOfTheBatchSurcharge()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Strada"
        ' What frmRAL hands back: the chosen RAL code added to the colour list and selected.
        f.cmbColor.Items.Add("RAL9010")
        f.cmbColor.Text = "RAL9010"
        Dim sPage As String = Find(f)
        Dim sName As String = Nothing, dRAL As Double
        ' The return value is not checked; only the surcharge amount is used.
        GetJHLCodes("JHL.RAL", sName, dRAL)
        Assert.Contains("RAL9010", Cell(sPage, "Код"))
        ' The amount is formatted with two decimals and digit grouping so that it matches how the
        ' page writes it.
        Assert.Contains("доплатить " & FormatNumber(dRAL, 2, TriState.True) & " €", sPage)
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrowsStepThroughTheModelsPhotos()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Build-In-Bath"
        Assert.EndsWith("Build-In-Bath - 001.jpg", f.pbxPhoto.ImageLocation)
        Dim eClick As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        ' The handler is called directly; the sender (pbxRight) tells it which arrow was pressed.
        f.pbxArrows_MouseDown(f.pbxRight, eClick)
        Assert.EndsWith("Build-In-Bath - 002.jpg", f.pbxPhoto.ImageLocation)
        ' A second click leaves photo 002 shown rather than moving on or wrapping to 001.
        f.pbxArrows_MouseDown(f.pbxRight, eClick)
        Assert.EndsWith("Build-In-Bath - 002.jpg", f.pbxPhoto.ImageLocation)
        f.Close()
    End Sub
End Class
