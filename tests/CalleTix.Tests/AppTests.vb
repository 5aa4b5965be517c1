Imports System.Net

''' <summary>
''' Each test starts with TestEnv.Start, except the update check, which serves its own reply and
''' touches only the update URL setting and xUpdate.
''' </summary>
Public Class AppTests

    <Fact>
    Public Sub StartRestoresSettingsAndExitKeepsThem()
        TestEnv.Start()
        ' When frmMDI starts, it must map the saved option back to its server and turn the feature
        ' on, as the checks of sLotusServer, bLotusOn and mnuLotus show.
        Global.CalleTix.My.MySettings.Default.LotusOption = "Казань"
        ' Weekly checks, the last one ten days ago: this start checks and keeps the date of it.
        Global.CalleTix.My.MySettings.Default.LastUpdate = Now.AddDays(-10)
        Global.CalleTix.My.MySettings.Default.UpdatePeriod = 1
        ' This sends the update check made at start to port 1 on this machine rather than to a
        ' real server.
        Global.CalleTix.My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:1/jh.xml"
        Dim f As New frmMDI
        f.Show()
        ' DoEvents runs the queued window messages, so the start-up work is done before module
        ' variables, menus and open forms are inspected.
        Application.DoEvents()
        Assert.Equal("kazan-server.example", sLotusServer)
        Assert.True(bLotusOn)
        Assert.True(f.mnuLotus.Available)
        ' The start screen must have opened as a child of this MDI window.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) TypeOf x Is frmLoad AndAlso x.MdiParent Is f)

        ' The option is changed after start and its info is read again, so the settings checked
        ' after Close must come from the current module values and not from those read at start.
        sLotusOption = "Сочи"
        Get_Lotus_Info()
        f.Close()
        Assert.Equal("Сочи", Global.CalleTix.My.MySettings.Default.LotusOption)
        Assert.Equal("sochi-server.example", Global.CalleTix.My.MySettings.Default.LotusServer)
        ' Only the date is compared because LastUpdate keeps the time of the check made at start.
        Assert.Equal(Today, Global.CalleTix.My.MySettings.Default.LastUpdate.Date)
    End Sub

    <Fact>
    Public Sub NavigationBringsAnOpenWindowToTheFront()
        TestEnv.Start()
        Global.CalleTix.My.MySettings.Default.LastUpdate = Now
        Dim f As New frmMDI
        f.Show()
        ' mnuDB_Click is raised twice with mnuUH_Click between them, so the second call must bring
        ' the already open frmSearch back in front of frmUH.
        For Each sHandler As String In {"mnuDB_Click", "mnuUH_Click", "mnuDB_Click"}
            TestEnv.Raise(f, sHandler, EventArgs.Empty)
            Application.DoEvents()
        Next
        Assert.Same(Global.CalleTix.My.MyProject.Forms.frmSearch, f.ActiveMdiChild)
        f.Close()
    End Sub

    <Fact>
    Public Sub StartScreenButtonOpensItsTab()
        TestEnv.Start()
        Dim f As New frmLoad
        f.Show()
        TestEnv.Raise(f, "pbxDesign_Click", EventArgs.Empty)
        ' The default instance from My.Forms is the one the button must have shown, with its model
        ' already chosen.
        Dim uMain As frmMain = Global.CalleTix.My.MyProject.Forms.frmMain
        Assert.True(uMain.Visible)
        Assert.Equal("Accolade Deco", uMain.cmbModel.Text)
        uMain.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub UnitHeaterSelectionListsModelsWithPrices()
        TestEnv.Start()
        Dim f As New frmUH
        f.Show()
        ' A calculation with the form's default inputs must list at least one model.
        TestEnv.Raise(f, "cmdCalc_Click", EventArgs.Empty)
        Assert.NotEmpty(f.lstModels.Items)
        f.lstModels.SelectedIndex = 0
        ' A double-click on the first model writes its parameters, and each price must be a number
        ' followed by the euro sign. The character class accepts digits, white space, commas and
        ' dots, so group and decimal separators of any culture pass.
        TestEnv.Raise(f, "lstModels_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
        Assert.Matches("UNIT\): [\d\s ,.]+ €", f.txtParams.Text)
        Assert.Matches("UNIM\): [\d\s ,.]+ €", f.txtParams.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ClimaCanalSelectionListsModelsWithPrices()
        TestEnv.Start()
        Dim f As New frmCC
        f.Show()
        TestEnv.Raise(f, "cmdCalc_Click", EventArgs.Empty)
        Assert.NotEmpty(f.lstModels.Items)
        f.lstModels.SelectedIndex = 0
        TestEnv.Raise(f, "lstModels_MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
        Assert.Matches("Цена одного прибора: [\d\s ,.]+ €", f.txtParams.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AboutAndHistoryShowTheProgram()
        TestEnv.Start()
        Dim uAbout As New frmAbout
        uAbout.Show()
        Assert.Equal("CalleTix", uAbout.LabelProductName.Text)
        Assert.Contains(Application.ProductVersion, uAbout.LabelVersion.Text)
        uAbout.Close()
        ' Started from a shortcut whose folder is another one.
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Dim uHistory As New frmWhatIsNew
        uHistory.Show()
        ' The history must be found even though the current directory is not the program's folder.
        Assert.StartsWith("CalleTix " & Application.ProductVersion, uHistory.rtbDesc.Text)
        uHistory.Close()
    End Sub

    <Fact>
    Public Sub UpdateCheckReadsTheServersDescription()
        ' The port falls between 18000 and 18999 and changes from run to run, e.g. 18000 + 437 =
        ' 18437, so a port still held by an earlier run is less likely to clash.
        Dim iPort As Integer = 18000 + Now.Millisecond
        Dim uServer As New HttpListener
        uServer.Prefixes.Add("http://127.0.0.1:" & iPort & "/")
        uServer.Start()
        ' BeginGetContext is called once, so the listener answers one request only.
        Dim uReply = uServer.BeginGetContext(Sub(r)
                                                 Dim c As HttpListenerContext = uServer.EndGetContext(r)
                                                 Dim b() As Byte = Text.Encoding.UTF8.GetBytes("<update><version>" & Application.ProductVersion &
                                                     "</version><loader>setup.txt</loader><description>Новая версия</description><link>http://127.0.0.1/setup.txt</link></update>")
                                                 c.Response.OutputStream.Write(b, 0, b.Length)
                                                 c.Response.Close()
                                             End Sub, Nothing)
        Global.CalleTix.My.MySettings.Default("UpdateUrl") = "http://127.0.0.1:" & iPort & "/jh.xml"
        ' xUpdate is cleared, so the assertions see only what this check stores.
        xUpdate = Nothing
        ' The same version as this one: the check reads the description and asks nothing.
        Get_Info_Update(False)
        ' The version is compared with its dots removed: "1.2.3" becomes 123.
        Assert.Equal(CInt(Application.ProductVersion.Replace(".", "")), xUpdate.iVersion)
        Assert.Equal({"setup.txt", "Новая версия", "http://127.0.0.1/setup.txt"}, {xUpdate.sLoader, xUpdate.sDesc, xUpdate.sLink})

        ' Once the listener is stopped, the request fails and the check must record an error with
        ' no description instead of throwing.
        uServer.Stop()
        Get_Info_Update(False)
        Assert.Null(xUpdate.sDesc)
        Assert.NotNull(xUpdate.sError)
    End Sub
End Class
