''' <summary>
''' Shows the photo currently displayed by frmMain, sized to the image and centred on the primary
''' screen, with left and right arrow picture boxes that step through it. Each arrow click is passed
''' to frmMain's arrow handler first, and only then is frmMain.pbxPhoto.Image copied in as the
''' background, which resizes and recentres the form. Each arrow has three looks: index 0 when the
''' pointer is outside, 1 while hovering or after release, and 2 while pressed.
''' </summary>
Public Class frmPix
    Dim imgArrowL(2) As Image
    Dim imgArrowR(2) As Image

    Private Sub frmPix_BackgroundImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackgroundImageChanged
        ' Assumes BackgroundImage is set. The form is centred from its outer size: with a working
        ' area 1920 wide and a form 816 wide, Left is 960 - 408 = 552.
        Me.ClientSize = New Size(Me.BackgroundImage.Width, Me.BackgroundImage.Height)
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width / 2) - (Me.Width / 2)
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height / 2) - (Me.Height / 2)
    End Sub

    Private Sub frmPix_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        imgArrowL(0) = My.Resources.Arrows___00
        imgArrowL(1) = My.Resources.Arrows___01
        imgArrowL(2) = My.Resources.Arrows___02
        imgArrowR(0) = My.Resources.Arrows___00
        imgArrowR(1) = My.Resources.Arrows___01
        imgArrowR(2) = My.Resources.Arrows___02

        ' Turning the right-hand images 180 degrees makes the same artwork point the other way.
        imgArrowR(0).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(1).RotateFlip(RotateFlipType.Rotate180FlipNone)
        imgArrowR(2).RotateFlip(RotateFlipType.Rotate180FlipNone)

        Me.pbxLeft.Image = imgArrowL(0)
        Me.pbxRight.Image = imgArrowR(0)
    End Sub

    Private Sub pbxArrows_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseDown, pbxRight.MouseDown
        ' All four mouse handlers tell the arrows apart by control name through late binding, so a
        ' sender with any other name keeps its image.
        Dim arwName As Object = sender.name

        If arwName = "pbxLeft" Then
            sender.image = imgArrowL(2)
        ElseIf arwName = "pbxRight" Then
            sender.image = imgArrowR(2)
        End If

        ' Runs before the background is copied, so the form shows whatever frmMain displays once
        ' its handler has finished.
        frmMain.pbxArrows_MouseDown(sender, Nothing)

        Me.BackgroundImage = frmMain.pbxPhoto.Image
    End Sub

    Private Sub pbxArrows_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseUp, pbxRight.MouseUp
        Dim arwName As Object = sender.name

        If arwName = "pbxLeft" Then
            ' The pointer is still over the arrow on release, so it returns to the hover image
            ' rather than the idle one.
            sender.image = imgArrowL(1)
        ElseIf arwName = "pbxRight" Then
            sender.image = imgArrowR(1)
        End If
    End Sub

    Private Sub pbxArrows_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseEnter, pbxRight.MouseEnter
        Dim arwName As Object = sender.name

        If arwName = "pbxLeft" Then
            sender.image = imgArrowL(1)
        ElseIf arwName = "pbxRight" Then
            sender.image = imgArrowR(1)
        End If
    End Sub

    Private Sub pbxArrows_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseLeave, pbxRight.MouseLeave
        Dim arwName As Object = sender.name

        If arwName = "pbxLeft" Then
            sender.image = imgArrowL(0)
        ElseIf arwName = "pbxRight" Then
            sender.image = imgArrowR(0)
        End If
    End Sub
End Class
