''' <summary>
''' Acts as the application's MDI container. On load it makes the working forms its children and
''' restores stored options into shared variables. It also probes for a COM session object to decide
''' whether mnuLotus stays visible, opens the shared connection and may start a background update
''' check. Each menu item then shows one child form at the client area's top-left corner, or opens a
''' modal dialog or an external document. The shared variables read at load are written back to
''' My.Settings when the form closes, so changes made in between persist. The nested csMDI
''' subclasses this form's MdiClient and filters one window message from it.
''' </summary>
Public Class frmMDI
    ''' <summary>
    ''' Holds the wrapper for the MdiClient; it is created in frmMDI_ControlAdded and stays Nothing
    ''' until that control is added.
    ''' </summary>
    Dim xNW As csMDI

    Private Sub frmMDI_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' The exact-type comparison wraps only a control whose runtime type is MdiClient itself,
        ' not a derived type.
        If e.Control.GetType Is GetType(MdiClient) Then
            xNW = New csMDI(e.Control)
        End If
    End Sub

    Private Sub frmMDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Save user's variants
            My.Settings.LotusOption = sLotusOption
            My.Settings.LotusServer = sLotusServer
            My.Settings.LotusDBFile = sLotusDBFile
            ' frmMDI_Load sets dLastUpdate to the load time when it starts an update check, and
            ' that value is what gets stored here.
            My.Settings.LastUpdate = dLastUpdate
            My.Settings.UpdatePeriod = iUpdatePeriod
            ' If saving fails, the user is told the changed settings were not saved.
            My.Settings.Save()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub mnuSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettings.Click
        frmSetup.ShowDialog()
    End Sub

    Private Sub mnuLow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLow.Click
        frmMain.Show()
        frmMain.Left = CInt(0)
        frmMain.Top = CInt(0)
        ' Passing the matching tab picture box as sender lets frmMain's own tab handler pick the
        ' page, so these four menu handlers differ only in that argument.
        frmMain.pbxTAB_Click(frmMain.pbxTABLow, Nothing)
        ' Activate runs only when the form lacks focus, which brings an already open child to the
        ' front.
        If Not (frmMain.Focused) Then frmMain.Activate()
    End Sub

    Private Sub mnuDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDesign.Click
        frmMain.Show()
        frmMain.Left = CInt(0)
        frmMain.Top = CInt(0)
        frmMain.pbxTAB_Click(frmMain.pbxTABDesign, Nothing)
        If Not (frmMain.Focused) Then frmMain.Activate()
    End Sub

    Private Sub mnuTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTop.Click
        frmMain.Show()
        frmMain.Left = CInt(0)
        frmMain.Top = CInt(0)
        frmMain.pbxTAB_Click(frmMain.pbxTABTop, Nothing)
        If Not (frmMain.Focused) Then frmMain.Activate()
    End Sub

    Private Sub mnuParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParts.Click
        frmMain.Show()
        frmMain.Left = CInt(0)
        frmMain.Top = CInt(0)
        frmMain.pbxTAB_Click(frmMain.pbxTABParts, Nothing)
        If Not (frmMain.Focused) Then frmMain.Activate()
    End Sub

    Private Sub mnuDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDB.Click
        frmSearch.Show()
        frmSearch.Left = CInt(0)
        frmSearch.Top = CInt(0)
        If Not (frmSearch.Focused) Then frmSearch.Activate()
    End Sub

    Private Sub mnuUH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUH.Click
        frmUH.Show()
        frmUH.Top = CInt(0)
        frmUH.Left = CInt(0)
        If Not (frmUH.Focused) Then frmUH.Activate()
    End Sub

    Private Sub mnuLotus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLotus.Click
        frmAnalize.Show()
        frmAnalize.Top = CInt(0)
        frmAnalize.Left = CInt(0)
        If Not (frmAnalize.Focused) Then frmAnalize.Activate()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoad.Click
        frmLoad.Show()
        frmLoad.Top = CInt(0)
        frmLoad.Left = CInt(0)
        If Not (frmLoad.Focused) Then frmLoad.Activate()
    End Sub

    Private Sub mnuClimaCanal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClimaCanal.Click
        frmCC.Show()
        frmCC.Top = CInt(0)
        frmCC.Left = CInt(0)
        If Not (frmCC.Focused) Then frmCC.Activate()
    End Sub

    Private Sub mnuHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistory.Click
        frmWhatIsNew.ShowDialog()
    End Sub

    Private Sub mnuUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpdate.Click
        Me.Cursor = Cursors.WaitCursor
        ' Runs on the UI thread with True, unlike the startup check, which runs Get_Info_Update on
        ' a separate thread with no argument.
        Get_Info_Update(True)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        Try
            System.Diagnostics.Process.Start("http://www.vendor.example/tpages.php?pg=13")
        Catch ex As Exception
            ' A failure to launch the help page is dropped without telling the user.
            Exit Sub
        End Try
    End Sub

    Private Sub mnuRendarioColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRendarioColors.Click
        Try
            ' The relative file name is opened through the shell's file association, so the result
            ' depends on the current working directory.
            System.Diagnostics.Process.Start("Colors.pdf")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmMDI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim myLotusSession As Object

        Me.Text = Application.ProductName & " ver. " & Application.ProductVersion

        ' Layout stays suspended while frmLoad is made a child, shown and moved to the corner, and
        ' is then resumed in one pass.
        frmLoad.SuspendLayout()
        frmLoad.MdiParent = Me

        frmMain.MdiParent = Me
        frmSearch.MdiParent = Me
        frmAnalize.MdiParent = Me
        frmUH.MdiParent = Me
        frmCC.MdiParent = Me

        frmLoad.Show()
        frmLoad.Left = CInt(0)
        frmLoad.Top = CInt(0)
        frmLoad.ResumeLayout(True)

        Try
            ' Each stored setting is read in its own Try, so one bad value falls back to Nothing
            ' without losing the others.
            sLotusOption = My.Settings.LotusOption
        Catch LotusOptionException As Exception
            sLotusOption = Nothing
        End Try
        Try
            sLotusServer = My.Settings.LotusServer
        Catch LotusServerException As Exception
            sLotusServer = Nothing
        End Try
        Try
            sLotusDBFile = My.Settings.LotusDBFile
        Catch LotusDBFileException As Exception
            sLotusDBFile = Nothing
        End Try
        Get_Lotus_Info()
        ' Expert features always start disabled at each launch.
        bAllowExpertFeatures = False

        ' Updates
        Try
            dLastUpdate = My.Settings.LastUpdate
        Catch sLastUpdateException As Exception
            ' Falling back to Now makes the day difference below zero, so no update check starts
            ' on this run.
            dLastUpdate = Now
        End Try
        Try
            iUpdatePeriod = My.Settings.UpdatePeriod
        Catch sUpdatePeriodException As Exception
            ' Period code 1 is the fallback, and it maps to seven days below.
            iUpdatePeriod = 1
        End Try

        ' Check for Lotus
        Try
            ' Creating the COM object is only a probe. If it fails, mnuLotus is hidden and
            ' bLotusOn is False.
            myLotusSession = CreateObject("Lotus.NotesSession")
        Catch myLotusSessionException As Exception
            myLotusSession = Nothing
        End Try

        If IsNothing(myLotusSession) Then
            mnuLotus.Visible = False
            bLotusOn = False
        Else
            bLotusOn = True
        End If
        myLotusSession = Nothing
        ' Dropping the reference and forcing a collection with pending finalizers lets the COM
        ' object go now instead of at a later collection.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        ' End Lotus

        ' Open connection to databases 
        Try
            ' A failure here is reported to the user and the connection stays closed.
            connection.Open()
        Catch ConnectionException As Exception
            MsgBox(ConnectionException.Message)
        End Try
        ' End Open Databases

        ' Check for updates
        Try
            Dim newDate As Date = Now
            ' Abs makes a stored date in the future count the same as one in the past.
            Dim _Diff As Long = DateDiff(DateInterval.Day, dLastUpdate, newDate)
            _Diff = System.Math.Abs(_Diff)
            Dim _UpdatePeriodDays As Integer
            ' Codes 0, 1 and 2 map to 0, 7 and 30 days. Any other code leaves the Integer at its
            ' default of 0, the same as code 0.
            Select Case iUpdatePeriod
                Case 0
                    _UpdatePeriodDays = 0
                Case 1
                    _UpdatePeriodDays = 7
                Case 2
                    _UpdatePeriodDays = 30
            End Select
            ' Example: code 1 and a last check 8 days ago give 8 > 7, so dLastUpdate becomes now
            ' and a thread runs Get_Info_Update, while 7 days gives no check. With 0 days, any
            ' difference of one day or more triggers it.
            If _Diff > _UpdatePeriodDays Then
                dLastUpdate = newDate
                Dim thread As New System.Threading.Thread(AddressOf Get_Info_Update)
                thread.Start()
            End If
        Catch updateException As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Routes the MdiClient's window messages through WndProc below, via NativeWindow, before
    ''' default handling.
    ''' </summary>
    Public Class csMDI
        Inherits NativeWindow

        Public Sub New(ByRef control As Control)
            ' Assign the control's handle to this NativeWindow
            ' (effectively subclassing the control)
            MyBase.AssignHandle(control.Handle)
            ' Listen out for the control's handle being destroyed
            AddHandler control.HandleDestroyed, AddressOf OnHandleDestroyed
        End Sub

        ' Listen to when the handle is destroyed to release the reference
        Private Sub OnHandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs)
            MyBase.ReleaseHandle()
        End Sub

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            ' Message number &H3F is swallowed here and never reaches the default window
            ' procedure; every other message is passed on unchanged.
            If m.Msg <> &H3F Then MyBase.WndProc(m)
        End Sub
    End Class
End Class
