' Settings dialog for choosing an office, or a custom server and NSF database file, plus an update
' period, all kept in shared variables. Load fills both lists from those variables, and OK writes
' the choices back and then calls Get_Lotus_Info. The last office entry is the custom option, and
' choosing it enables the server, file and browse controls.
Option Explicit On

Public Class frmSetup

    Private Sub cmdOK_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Only the last (custom) entry takes the typed server and file; other offices leave
        ' sLotusServer and sLotusDBFile unchanged.
        If cmbOffice.Text = cmbOffice.Items(cmbOffice.Items.Count - 1) Then

            sLotusServer = txtOtherServer.Text
            sLotusDBFile = txtOtherFile.Text
        End If
        sLotusOption = cmbOffice.Text
        ' Stored as the list position (0 to 2) so Load can restore it through SelectedIndex.
        iUpdatePeriod = cmbUpdate.SelectedIndex


        ' Called only after every shared value above has been updated.
        Get_Lotus_Info()

    End Sub
    Private Sub frmLotusSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                                   Handles MyBase.Load

        cmbOffice.Items.Clear()
        cmbUpdate.Items.Clear()

        Dim i As Integer
        Dim sOffices() As String

        sOffices = New String() {"Москва", "Санкт-Петербург", _
                                         "Сочи", "Казань", "Киев", "Другой"}
        cmbOffice.Items.AddRange(sOffices)
        If sLotusOption = sOffices(5) Then
            txtOtherServer.Text = sLotusServer
            txtOtherFile.Text = sLotusDBFile
        End If
        ' A saved option not in the list, such as an empty one, gives -1 and falls back to the
        ' first office.
        i = Array.IndexOf(sOffices, sLotusOption)
        If i = -1 Then
            i = 0
        End If
        ' Setting the index raises cmbOffice_SelectedIndexChanged, which sets the custom controls'
        ' enabled state.
        cmbOffice.SelectedIndex = i

        gbxServer.Enabled = bLotusOn

        sOffices = New String() {"Ежедневно", "Еженедельно", "Ежемесячно"}
        cmbUpdate.Items.AddRange(sOffices)
        ' A saved period outside -1 to 2 makes this assignment throw.
        cmbUpdate.SelectedIndex = iUpdatePeriod
    End Sub
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim oLotusLocate As OpenFileDialog

        oLotusLocate = New OpenFileDialog
        With oLotusLocate
            .Filter = "Lotus NSF Files|*.nsf"
            .Title = "Выберите нужный файл..."
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            If .FileName = "" Then Exit Sub
            txtOtherFile.Text = .FileName
        End With
    End Sub

    Private Sub cmbOffice_SelectedIndexChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles cmbOffice.SelectedIndexChanged

        Dim bNewState As Boolean

        If cmbOffice.SelectedIndex = cmbOffice.Items.Count - 1 Then
            bNewState = True
        Else
            bNewState = False
        End If
        txtOtherServer.Enabled = bNewState
        txtOtherFile.Enabled = bNewState
        lblServer.Enabled = bNewState
        lblFile.Enabled = bNewState
        cmdBrowse.Enabled = bNewState
    End Sub
End Class
