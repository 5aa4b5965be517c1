''' <summary>
''' Paints a paged grid of RAL colour swatches onto an offscreen bitmap and lets the user pick one.
''' Load prepares the arrow images, calls Load_RALs and draws page 1. The arrow boxes change
''' iRALPage and redraw, and a click on the grid maps the pixel back to a uRal index and fills
''' txtRAL. cmdOK_Click checks the text against a RAL pattern and hands it back through Tag with
''' DialogResult OK, while Cancel clears Tag.
''' </summary>
Public Class frmRAL
    Dim imgArrowL(2) As Image
    Dim imgArrowR(2) As Image
    ''' <summary>
    ''' Sized for exactly 8 columns by 10 rows of cells: 8 × (80 + 5) = 680 wide and 10 × (30 + 5) =
    ''' 350 high.
    ''' </summary>
    Dim xBitmap As New Bitmap(680, 350)
    ''' <summary>
    ''' Created once and reused by every Draw_Page call, so each page overwrites the same bitmap
    ''' that pbRAL shows.
    ''' </summary>
    Dim uGraf As Graphics = Graphics.FromImage(xBitmap)
    ''' <summary>
    ''' Current page, from 1 to 3. Each page holds 80 swatches starting at index 80 × (page − 1).
    ''' </summary>
    Dim iRALPage As Integer = 1

    Dim RAL_W As Integer = 80
    Dim RAL_H As Integer = 30
    Dim RAL_O As Integer = 5

    Private Sub Draw_Page(ByVal iPage As Integer)
        uGraf.Clear(Color.Black)
        Dim i_Col_Start As Integer
        Dim i As Integer
        Dim x As Integer
        Dim y As Integer
        Dim uBrush As Brush
        Dim RAL_Font As Font = New Font("Verdana", 8, FontStyle.Bold)

        Dim RAL_Pen As New Pen(Color.White, 1)
        RAL_Pen.DashStyle = Drawing2D.DashStyle.Dot

        ' Hides the left arrow on page 1 and the right arrow on page 3.
        Select Case iPage
            Case 1
                pbxLeft.Visible = False
                pbxRight.Visible = True
                i_Col_Start = 0
            Case 2
                pbxLeft.Visible = True
                pbxRight.Visible = True
                i_Col_Start = 80
            Case 3
                pbxLeft.Visible = True
                pbxRight.Visible = False
                i_Col_Start = 160
        End Select

        For y = 1 To 10
            For x = 1 To 8
                ' Entries past index 212 are not drawn. Page 3 starts at 160, so it shows 53
                ' swatches and leaves the rest of the bitmap black.
                If i_Col_Start > 212 Then
                    Exit For
                End If
                uBrush = New SolidBrush(Color.FromArgb(uRal(i_Col_Start).iR, uRal(i_Col_Start).iG, uRal(i_Col_Start).iB))
                ' Pixel origin of the cell. For example, x = 3 starts at 2 × 85 = 170, and row y =
                ' 2 starts at 35.
                i = RAL_W * (x - 1) + (RAL_O * (x - 1))
                Dim z As Integer = RAL_H * (y - 1) + (RAL_O * (y - 1))
                uGraf.DrawRectangle(RAL_Pen, i, z, RAL_W, RAL_H)
                ' The fill is inset one pixel so the dotted white border stays visible.
                uGraf.FillRectangle(uBrush, i + 1, z + 1, RAL_W - 2, RAL_H - 2)
                uBrush.Dispose()
                uGraf.DrawString("RAL " & uRal(i_Col_Start).sName, RAL_Font, Brushes.Black, i + 2, z + 2)
                i_Col_Start += 1
            Next
        Next
        RAL_Font.Dispose()
        RAL_Pen.Dispose()
        pbRAL.Image = xBitmap
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Tag = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmRAL_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        imgArrowL(0) = My.Resources.Arrows___00
        imgArrowL(1) = My.Resources.Arrows___01
        imgArrowL(2) = My.Resources.Arrows___02

        imgArrowR(0) = My.Resources.Arrows___00
        imgArrowR(1) = My.Resources.Arrows___01
        imgArrowR(2) = My.Resources.Arrows___02

        ' The right-arrow images are the left ones turned 180 degrees. Index 0 is idle, 1 is shown
        ' on hover and release, and 2 is shown while pressed.
        imgArrowR(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(2).RotateFlip(RotateFlipType.Rotate180FlipNone)

        pbxLeft.Image = imgArrowL(0)
        pbxRight.Image = imgArrowR(0)

        Load_RALs()
        Draw_Page(iRALPage)
    End Sub

    Private Sub pbxArrows_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseDown, pbxRight.MouseDown
        ' sender is a late-bound Object, so name and image resolve at run time, which requires
        ' Option Strict Off.
        Select Case sender.name
            Case "pbxLeft"
                sender.image = imgArrowL(2)
                iRALPage -= 1
                If iRALPage < 0 Then
                    iRALPage = 1
                End If
            Case "pbxRight"
                sender.image = imgArrowR(2)
                iRALPage += 1
                If iRALPage > 3 Then
                    iRALPage = 3
                End If
        End Select
        Draw_Page(iRALPage)
    End Sub

    Private Sub pbxArrows_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseUp, pbxRight.MouseUp
        Select Case sender.name
            Case "pbxLeft"
                sender.image = imgArrowL(1)
            Case "pbxRight"
                sender.image = imgArrowR(1)
        End Select
    End Sub

    Private Sub pbxArrows_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseEnter, pbxRight.MouseEnter
        Select Case sender.name
            Case "pbxLeft"
                sender.image = imgArrowL(1)
            Case "pbxRight"
                sender.image = imgArrowR(1)
        End Select
    End Sub

    Private Sub pbxArrows_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseLeave, pbxRight.MouseLeave
        Select Case sender.name
            Case "pbxLeft"
                sender.image = imgArrowL(0)
            Case "pbxRight"
                sender.image = imgArrowR(0)
        End Select
    End Sub

    Private Sub pbRAL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbRAL.MouseDown
        Dim iX As Double
        Dim iY As Double
        ' Reverses the Draw_Page layout. A click at (200, 100) gives column floor(200/85) = 2 and
        ' row floor(100/35) = 2, so the index is 2 × 8 + 2 = 18, or 98 on page 2. A click in a gap
        ' counts toward the cell left of or above it.
        iX = e.X / (RAL_W + RAL_O)
        iX = Math.Floor(iX)
        iY = e.Y / (RAL_H + RAL_O)
        iY = Math.Floor(iY)

        Dim i As Integer = (iY * 8 + iX)
        i = 80 * (iRALPage - 1) + (i)
        Try
            ' There is no space after "RAL", unlike the drawn label, so the text fits the pattern
            ' in cmdOK_Click. A failing lookup is swallowed and the text stays unchanged.
            txtRAL.Text = "RAL" & uRal(i).sName
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim sRal As String = txtRAL.Text
        Try
            sRal = Trim(sRal)
            ' After trimming, this accepts "RAL" plus 4 to 10 letters or digits. For example,
            ' "RAL9005" passes, and "RAL 9005" fails because of the space.
            If Not System.Text.RegularExpressions.Regex.IsMatch(sRal, "^RAL[0-9A-Za-z]{4,10}$", System.Text.RegularExpressions.RegexOptions.Compiled) Then
                MsgBox("Допустимы только значения в формате RALXXXXX, где X - цветовой код в таблице RAL", MsgBoxStyle.Information)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' The caller reads the chosen code from Tag after DialogResult OK.
        Me.Tag = sRal
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
