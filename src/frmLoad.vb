''' <summary>
''' Serves as a launcher menu in which each picture box acts as a hover-highlighted button that
''' opens another window. At load, eight resource images are cached in fields. Each MouseEnter
''' handler shows its box's image, and one shared MouseLeave handler clears it. Click handlers show
''' a form, move it to the top-left corner and activate it. For frmMain they also select a tab, so
''' four different boxes open that same window on different tabs.
''' </summary>
Public Class frmLoad

    ''' <summary>
    ''' These image fields stay empty until frmLoad_Load fills them, so the MouseEnter handlers show
    ''' nothing if they fire before Load.
    ''' </summary>
    Private imgParts As Image
    Private imgTop As Image
    Private imgDesign As Image
    Private imgLow As Image
    Private imgUnit As Image
    Private imgClima As Image
    Private imgDB As Image
    Private imgOptions As Image

    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each resource is read once here, and every later hover reuses the same Image object.
        imgParts = My.Resources.Parts
        imgTop = My.Resources.Top
        imgDesign = My.Resources.Design
        imgLow = My.Resources.Low
        imgUnit = My.Resources.Unit
        imgClima = My.Resources.Clima
        imgDB = My.Resources.DB
        imgOptions = My.Resources.Options
    End Sub

#Region "MouseIMGs"

    Private Sub pbxParts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxParts.MouseEnter
        ' Because sender is typed Object, .Image is resolved by late binding at run time, which
        ' works only because it is always one of the picture boxes named in Handles.
        sender.Image = imgParts
    End Sub

    Private Sub pbxTop_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTop.MouseEnter
        sender.Image = imgTop
    End Sub

    Private Sub pbxDesign_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxDesign.MouseEnter
        sender.Image = imgDesign
    End Sub

    Private Sub pbxLow_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLow.MouseEnter
        sender.Image = imgLow
    End Sub

    Private Sub pbxUnit_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxUnit.MouseEnter
        sender.Image = imgUnit
    End Sub

    Private Sub pbxClima_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClima.MouseEnter
        sender.Image = imgClima
    End Sub

    Private Sub pbxDB_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxDB.MouseEnter
        sender.Image = imgDB


    End Sub

    ''' <summary>
    ''' The Options box reacts to MouseClick rather than Click, and ShowDialog blocks this menu
    ''' until frmSetup is closed.
    ''' </summary>
    Private Sub pbxOptions_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxOptions.MouseClick

        frmSetup.ShowDialog()


    End Sub

    Private Sub pbxOptions_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxOptions.MouseEnter
        sender.Image = imgOptions
    End Sub


    ''' <summary>
    ''' This one handler serves all eight boxes, so after the first hover any box's image is cleared
    ''' to Nothing and each box stays blank except while the pointer is over it.
    ''' </summary>
    Private Sub pbxParts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxClima.MouseLeave, pbxDesign.MouseLeave, pbxDB.MouseLeave, pbxLow.MouseLeave, pbxParts.MouseLeave, pbxTop.MouseLeave, pbxUnit.MouseLeave, pbxOptions.MouseLeave
        sender.Image = Nothing
    End Sub

#End Region

#Region "FormOpen"

    Private Sub pbxDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxDB.Click

        ' frmSearch is the form's default instance, so repeated clicks reuse one window and move
        ' it back to the corner rather than opening another copy.
        frmSearch.Show()


        frmSearch.Left = 0
        frmSearch.Top = 0

        ' Activate is called only when the form does not already have focus, which brings an
        ' already-open window to the front.
        If frmSearch.Focused = False Then
            frmSearch.Activate()
        End If

    End Sub

    Private Sub pbxLow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxLow.Click

        ' Layout is suspended from here until ResumeLayout so that showing, moving and switching
        ' tabs reflow the form once at the end.
        frmMain.SuspendLayout()


        frmMain.Show()

        frmMain.Left = 0
        frmMain.Top = 0
        ' The tab is chosen by the sender passed in, with Nothing as the event args. The Low,
        ' Design, Top and Parts handlers differ only in this argument.
        frmMain.pbxTAB_Click(frmMain.pbxTABLow, Nothing)
        If frmMain.Focused = False Then
            frmMain.Activate()
        End If

        frmMain.ResumeLayout()

    End Sub

    Private Sub pbxDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxDesign.Click

        frmMain.SuspendLayout()

        frmMain.Show()

        frmMain.Left = 0
        frmMain.Top = 0
        frmMain.pbxTAB_Click(frmMain.pbxTABDesign, Nothing)
        If frmMain.Focused = False Then
            frmMain.Activate()
        End If

        frmMain.ResumeLayout()

    End Sub

    Private Sub pbxTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxTop.Click

        frmMain.SuspendLayout()

        frmMain.Show()

        frmMain.Left = 0
        frmMain.Top = 0
        frmMain.pbxTAB_Click(frmMain.pbxTABTop, Nothing)
        If frmMain.Focused = False Then
            frmMain.Activate()
        End If

        frmMain.ResumeLayout()

    End Sub

    Private Sub pbxParts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxParts.Click

        frmMain.SuspendLayout()

        frmMain.Show()

        frmMain.Left = 0
        frmMain.Top = 0
        frmMain.pbxTAB_Click(frmMain.pbxTABParts, Nothing)
        If frmMain.Focused = False Then
            frmMain.Activate()
        End If

        frmMain.ResumeLayout()


    End Sub

    Private Sub pbxUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxUnit.Click


        ' frmUH follows the same show, move and activate sequence, but no tab is selected.
        frmUH.SuspendLayout()

        frmUH.Show()

        frmUH.Left = 0
        frmUH.Top = 0
        If frmUH.Focused = False Then
            frmUH.Activate()
        End If

        frmUH.ResumeLayout()

    End Sub

    Private Sub pbxClima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxClima.Click


        frmCC.SuspendLayout()

        frmCC.Show()

        frmCC.Top = 0
        frmCC.Left = 0


        If frmCC.Focused = False Then
            frmCC.Activate()
        End If

        frmCC.ResumeLayout()

    End Sub

#End Region


End Class
