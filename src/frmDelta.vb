''' <summary>
''' Dialog that computes a temperature difference from two temperatures and a room temperature. Each
''' text edit revalidates the inputs and writes the result into lblDelta; OK then reads the number
''' back from that label into dDelta.
''' </summary>
Public Class frmDelta

    ''' <summary>
    ''' Defaults shown on load; OK overwrites them.
    ''' </summary>
    Private dT1 As Double = 95R
    Private dT2 As Double = 85R
    Private dRoom As Double = 20R

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        'OK button clicked
        Dim myStr As String
        Dim myPos As Integer

        myStr = lblDelta.Text
        ' The number follows the label's last space. For example, ": 70" gives " 70", and CDbl
        ' accepts the leading space.
        myPos = InStrRev(myStr, " ")
        myStr = Mid(myStr, myPos)
        dDelta = CDbl(myStr)
        dT1 = CDbl(txtT1.Text)
        dT2 = CDbl(txtT2.Text)
        dRoom = CDbl(txtRoom.Text)

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        'Cancel button clicked
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub Temp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtT2.TextChanged, txtT1.TextChanged, txtRoom.TextChanged

        Dim myStrT1 As String = txtT1.Text
        Dim myStrT2 As String = txtT2.Text
        Dim myStrRoom As String = txtRoom.Text
        Dim myMsg As String = "Температурный напор (∆T, ºC): ошибка данных!"

        ' Any bad input shows the error text and disables OK, so OK only parses a computed value.
        If Not IsNumeric(myStrT1) Or Not IsNumeric(myStrT2) Or Not IsNumeric(myStrRoom) Then
            lblDelta.Text = myMsg
            OK_Button.Enabled = False
            Exit Sub
        End If

        Dim myT1 As Double = CDbl(myStrT1)
        Dim myT2 As Double = CDbl(myStrT2)
        Dim myRoom As Double = CDbl(myStrRoom)

        If myT1 <= 0 Or myT2 <= 0 Or myRoom <= 0 Or myT1 > 130 Or myT2 > 130 Then
            lblDelta.Text = myMsg
            OK_Button.Enabled = False
            Exit Sub
        End If
        If myT1 < myT2 Then
            lblDelta.Text = myMsg
            OK_Button.Enabled = False
            Exit Sub
        End If

        ' Mean of T1 and T2 minus room temperature, e.g. (95 + 85) / 2 - 20 = 70.
        Dim myDelta As Double = ((myT1 + myT2) / 2) - myRoom
        lblDelta.Text = "Температурный напор (∆T, ºC): " + myDelta.ToString()
        OK_Button.Enabled = True

    End Sub

    Private Sub frmDelta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each assignment raises TextChanged, so the last one fills lblDelta.
        txtT1.Text = dT1
        txtT2.Text = dT2
        txtRoom.Text = dRoom

    End Sub
End Class
