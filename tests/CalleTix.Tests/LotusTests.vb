''' <summary>
''' Tests for the Lotus price-list side of the program: the saved password, writing cards and
''' reading them back, turning a calculated code back into a model and its sizes, the expert
''' analysis window, and the choice of server and database file for each office setting. Most tests
''' first call SignedIn, which sets the office through Get_Lotus_Info and saves a password before
''' any card is written or searched. Codes get a Now.Ticks suffix so each run makes new cards
''' instead of meeting ones left by earlier runs. Several module-level globals (sLotusOption,
''' sLotusServer, sLotusDBFile, bAllowExpertFeatures) are set by the tests and read by the code
''' under test.
''' </summary>
Public Class LotusTests

    ''' <summary>
    ''' Only the code and price vary between cards; group, name, weight, discount group and unit are
    ''' fixed, so a test tells cards apart by code and checks the price it reads back.
    ''' </summary>
    Private Shared Function Card(ByVal sCode As String, ByVal dPrice As Double) As LotusFields
        Return New LotusFields With {.sCode = sCode, .sGroup = csRendario.RENDARIO_TEMPO_GROUP, .sName = "Радиатор Rendario Tempo Wall H20 L40 T10",
            .dPrice = dPrice, .dWeight = 3.2, .sDiscount = csRendario.RENDARIO_TEMPO_DISCOUNT_GROUP, .sMesure = "шт"}
    End Function

    ''' <summary>The office's price list, signed in with the password saved by "always use".</summary>
    Private Shared Sub SignedIn()
        TestEnv.Start()
        ' Clearing the office option keeps the server choice from depending on what an earlier
        ' test left in the shared setting.
        sLotusOption = Nothing
        Get_Lotus_Info()
        Assert.True(Code_Save("lotus"))
    End Sub

    <Fact>
    Public Sub SavedPasswordIsRestored()
        ' Round trip: the string saved must come back unchanged from Code_Restore.
        Assert.True(Code_Save("secret-1"))
        Dim sOut As String = Nothing
        Assert.True(Code_Restore(sOut))
        Assert.Equal("secret-1", sOut)
    End Sub

    <Fact>
    Public Sub OrderListIsSavedAsCardsThenUpdated()
        SignedIn()
        ' The ticks suffix makes both codes new, so the first save must report 2 created and 0
        ' updated; the message is matched word for word.
        Dim sCode As String = "TEST" & Now.Ticks.ToString
        Dim uCards() As LotusFields = {Card(sCode & "A", 80), Card(sCode & "B", 90)}
        Dim sMessage As String = Nothing
        Assert.True(Save_Cards(uCards, sMessage))
        Assert.Contains("Создано карточек: 2. Обновлено карточек: 0.", sMessage)

        ' Code B now exists, so saving it again with price 95 must update it, giving 0 created and
        ' 1 updated.
        uCards = {Card(sCode & "B", 95)}
        Assert.True(Save_Cards(uCards, sMessage))
        Assert.Contains("Создано карточек: 0. Обновлено карточек: 1.", sMessage)
    End Sub

    <Fact>
    Public Sub AnalysisFindsCardsByPartOfTheCodeAndByID()
        SignedIn()
        Dim sCode As String = "FIND" & Now.Ticks.ToString
        Dim sMessage As String = Nothing
        ' The result of this save is not asserted; the searches below check its effect.
        Save_Cards({Card(sCode & "X", 80.5), Card(sCode & "Y", 90)}, sMessage)

        Dim uTable As DataTable = Nothing
        ' The unique prefix is part of both codes, so a search by part of the code must return
        ' exactly the two cards just saved.
        Assert.True(FindAny_Lotus_Table(sCode.ToUpper, LST.Code, Nothing, uTable))
        Assert.Equal(2, uTable.Rows.Count)
        ' The filter picks card X out of the two rows; its group, price and weight must match what
        ' Card wrote, and the modifier column must be filled in.
        Dim uRow As DataRow = uTable.Select("[Код] = '" & sCode & "X'")(0)
        Assert.Equal(csRendario.RENDARIO_TEMPO_GROUP, uRow(TC.Group))
        Assert.Equal(80.5, CDbl(uRow(TC.Price)))
        Assert.Equal(3.2, CDbl(uRow(TC.Weight)))
        Assert.NotEqual("", uRow(TC.ModifiedBy).ToString)

        Dim uByID As DataTable = Nothing
        ' With no search text and a document ID as the third argument, the search returns exactly
        ' the one card with that ID.
        Assert.True(FindAny_Lotus_Table(Nothing, LST.Code, uRow(TC.DocID).ToString, uByID))
        Assert.Equal(sCode & "X", uByID.Rows.Cast(Of DataRow).Single()(TC.Code))

        Dim uNone As DataTable = Nothing
        ' No match still returns True but leaves the table Nothing, so callers must check for
        ' Nothing rather than for zero rows.
        Assert.True(FindAny_Lotus_Table("NO SUCH CARD", LST.CodeOrName, Nothing, uNone))
        Assert.Null(uNone)
    End Sub

    <Fact>
    Public Sub AnalysisReadsACalculatedCodeBack()
        Dim f As frmMain = MainOn(0)
        f.cmbModel.SelectedItem = "Tempo Wall"
        Dim sCode As String = Cell(Find(f), "Код")
        Dim uIn As csRendario.IN_PRODUCT_DESC = Nothing, oModel As Object = Nothing
        ' The code frmMain calculates for Tempo Wall must decode to a csTempoWall model and to the
        ' height, length and type shown in the form's lists.
        Assert.True(Analize_Code(sCode, uIn, oModel))
        Assert.IsType(Of csTempoWall)(oModel)
        Assert.Equal(CInt(f.cmbHeight.Text), uIn.iHeight)
        Assert.Equal(CInt(f.cmbLength.Text), uIn.iLength)
        Assert.Equal(f.cmbType.Text, uIn.sType)

        ' A Mini Canal code with the Z-frame and a coloured grille reads back to the same code.
        sCode = "MICZ0.00907014.202/SNC"
        Assert.True(Analize_Code(sCode, uIn, oModel))
        ' Initialize is called on the returned model before Make_Code rebuilds the code from uIn.
        oModel.Initialize()
        Assert.Equal({sCode, "ZFR"}, {oModel.Make_Code(uIn), uIn.sFrame})
        f.Close()
    End Sub

    <Fact>
    Public Sub ExpertWindowWorksBeforeAnySearch()
        SignedIn()
        ' The flag is a shared global, so it is set back to False at the end of the test.
        bAllowExpertFeatures = True
        Dim f As New frmAnalize
        f.Show()
        ' Reject and RemoveTrue clicked before any search must not fail; the window must show its
        ' no-data message instead.
        f.mnuAnalizeReject.PerformClick()
        f.mnuAnalizeRemoveTrue.PerformClick()
        Assert.Contains("Нет данных для анализа...", f.lblStatus.Text)

        ' A new card typed in with no grid row to refresh.
        f.txtCode.Text = "NEW" & Now.Ticks.ToString : f.txtManCode.Text = "M1" : f.txtName.Text = "Card"
        f.txtGroup.Text = "G" : f.txtDiscount.Text = "D" : f.txtProducer.Text = "P" : f.txtSupplier.Text = "S"
        f.txtMesure.Text = "шт" : f.txtPrice.Text = "12" : f.txtWeight.Text = "1" : f.txtCountInBox.Text = "1"
        ' Every field is filled in, so the save can succeed without a selected grid row.
        f.mnuFileSave.PerformClick()
        Assert.Contains("Сохранение успешно!", f.lblStatus.Text)
        f.Close()
        bAllowExpertFeatures = False
    End Sub

    <Fact>
    Public Sub OfficeSettingPicksTheLotusServer()
        For Each uOffice In {({"Санкт-Петербург", "spb-server.example", "SPB\pricelst.nsf"}),
                           ({"Киев", "kiev-server.example", "CKAT\pricelst.nsf"}),
                           ({"Неизвестный", "moscow-server.example", "CKAT\pricelst.nsf"})}
            ' An unrecognised office name gets the same database file as Киев but its own server.
            sLotusOption = uOffice(0)
            Get_Lotus_Info()
            Assert.Equal({uOffice(1), uOffice(2)}, {sLotusServer, sLotusDBFile})
        Next
        ' "Другой" keeps the server and file typed in the settings window.
        sLotusOption = "Другой" : sLotusServer = "own.example" : sLotusDBFile = "own.nsf"
        Get_Lotus_Info()
        Assert.Equal({"own.example", "own.nsf"}, {sLotusServer, sLotusDBFile})
    End Sub
End Class
