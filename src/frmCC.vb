''' <summary>
''' Sizes a set of fan-coil units that meets the heating, cooling, noise and fan-speed limits the
''' user ticks, and shows the details of the option the user picks. A click on the calculate button
''' reads the text boxes and searches unit count, block count and fan speed, filling both the list
''' box and the parallel uClima array. A double-click on a list row then reads uClima at the same
''' index to build a code, look up a price and write totals. The four check-box handlers enable the
''' matching inputs. The tab picture boxes swap their hover images and move the user to frmMain,
''' frmSearch or frmUH.
''' </summary>
Public Class frmCC
    Public Structure Clima
        Dim Blocks As Integer
        Dim RPM As Integer
        Dim Count As Integer
        Dim Power As Integer
        Dim Cooling As Integer
        Dim Noise As Integer
    End Structure

    ''' <summary>
    ''' Each tab image pair holds the normal image at index 0 and the hover image at index 1; the
    ''' mouse-enter and mouse-leave handlers swap between them.
    ''' </summary>
    Private imgTABLow(1) As Image
    Private imgTABDesign(1) As Image
    Private imgTABTop(1) As Image
    Private imgTABParts(1) As Image
    Private imgTABDB(1) As Image
    Private imgTABUnit(1) As Image
    ''' <summary>
    ''' Runs parallel to lstModels: entry i describes list row i, because every search hit adds one
    ''' of each. It is Nothing until a search finds a match.
    ''' </summary>
    Private uClima() As Clima

    Private Sub frmCC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmbISpeed.SelectedIndex = 0

        Me.imgTABLow(0) = My.Resources.TAB_Low___00
        Me.imgTABLow(1) = My.Resources.TAB_Low___01
        Me.imgTABDesign(0) = My.Resources.TAB_Design___00
        Me.imgTABDesign(1) = My.Resources.TAB_Design___01
        Me.imgTABTop(0) = My.Resources.TAB_Top___00
        Me.imgTABTop(1) = My.Resources.TAB_Top___01
        Me.imgTABParts(0) = My.Resources.TAB_Parts___00
        Me.imgTABParts(1) = My.Resources.TAB_Parts___01
        Me.imgTABDB(0) = My.Resources.TAB_DB___00
        Me.imgTABDB(1) = My.Resources.TAB_DB___01
        Me.imgTABUnit(0) = My.Resources.TAB_Unit___00
        Me.imgTABUnit(1) = My.Resources.TAB_Unit___01


        Me.cbxC.Checked = False
        Me.cbxNoise.Checked = False
        Me.cbxSpeed.Checked = False

    End Sub

    ''' <summary>
    ''' The tabs for the first four targets all show frmMain at the screen origin and call its own
    ''' tab handler with its matching picture box, so frmMain opens on that tab. pbxTABClima is
    ''' wired here but matches no case, so clicking it does nothing.
    ''' </summary>
    Private Sub pbxTAB_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pbxTABClima.Click, pbxTABUnit.Click, pbxTABDB.Click, pbxTABParts.Click, pbxTABTop.Click, pbxTABDesign.Click, pbxTABLow.Click
        Select Case sender.Name
            Case Me.pbxTABLow.Name
                frmMain.Show()
                frmMain.Left = 0 : frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABLow, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case Me.pbxTABDesign.Name
                frmMain.Show()
                frmMain.Left = 0 : frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABDesign, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case Me.pbxTABTop.Name
                frmMain.Show()
                frmMain.Left = 0 : frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABTop, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case Me.pbxTABParts.Name
                frmMain.Show()
                frmMain.Left = 0 : frmMain.Top = 0
                frmMain.pbxTAB_Click(frmMain.pbxTABParts, Nothing)
                If Not frmMain.Focused Then frmMain.Focus()
            Case Me.pbxTABDB.Name
                frmSearch.Show()
                frmSearch.Left = 0 : frmSearch.Top = 0
                If Not frmSearch.Focused Then frmSearch.Focus()
            Case Me.pbxTABUnit.Name
                frmUH.Show()
                frmUH.Left = 0 : frmUH.Top = 0
                If Not frmUH.Focused Then frmUH.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Names are compared rather than object references, so each tab box must keep a unique Name;
    ''' pbxTABClima falls through and keeps its image.
    ''' </summary>
    Private Sub pbxTAB_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pbxTABUnit.MouseEnter, pbxTABDB.MouseEnter, pbxTABParts.MouseEnter, pbxTABTop.MouseEnter, pbxTABDesign.MouseEnter, pbxTABLow.MouseEnter, pbxTABClima.MouseEnter
        Select Case sender.Name
            Case Me.pbxTABLow.Name
                sender.Image = imgTABLow(1)
            Case Me.pbxTABDesign.Name
                sender.Image = imgTABDesign(1)
            Case Me.pbxTABTop.Name
                sender.Image = imgTABTop(1)
            Case Me.pbxTABParts.Name
                sender.Image = imgTABParts(1)
            Case Me.pbxTABDB.Name
                sender.Image = imgTABDB(1)
            Case Me.pbxTABUnit.Name
                sender.Image = imgTABUnit(1)
        End Select
    End Sub

    Private Sub pbxTAB_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pbxTABUnit.MouseLeave, pbxTABDB.MouseLeave, pbxTABParts.MouseLeave, pbxTABTop.MouseLeave, pbxTABDesign.MouseLeave, pbxTABLow.MouseLeave, pbxTABClima.MouseLeave
        Select Case sender.Name
            Case Me.pbxTABLow.Name
                sender.Image = imgTABLow(0)
            Case Me.pbxTABDesign.Name
                sender.Image = imgTABDesign(0)
            Case Me.pbxTABTop.Name
                sender.Image = imgTABTop(0)
            Case Me.pbxTABParts.Name
                sender.Image = imgTABParts(0)
            Case Me.pbxTABDB.Name
                sender.Image = imgTABDB(0)
            Case Me.pbxTABUnit.Name
                sender.Image = imgTABUnit(0)
        End Select
    End Sub

    Private Sub cmdCalc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCalc.Click
        Dim PH As Double
        Dim PC As Double
        Dim HIn As Double
        Dim COut As Double
        Dim MT As Double
        Dim MP As Double
        Dim MR As Double
        Dim j As Integer
        Dim k As Integer
        Dim iCriteria As Integer
        Dim PowerPerBlock As Double
        Dim CoolingPerBlock As Double
        Dim Noise As Double
        Dim Nh As Double
        Dim MaxISpeed As Double
        Dim IsGood As Boolean
        Dim AddingCC As Integer
        Dim tStr As String
        Dim c As Integer

        Me.lstModels.Items.Clear()
        Me.txtParams.Text = vbNullString
        ' Clearing the array as well as the list keeps them in step; until a search adds a hit, a
        ' double-click sees Nothing and exits.
        Erase Me.uClima

        ' Мощность обогрева одного куба
        PH = Val(Me.txtHPower.Text)
        HIn = Val(Me.txtHIn.Text)
        COut = Val(Me.txtHOut.Text)
        MT = Val(Me.txtHRoom.Text)
        ' Factor from the average of the inlet and outlet temperatures above room temperature. For
        ' example, inlet 70, outlet 50 and room 20 give 60 − 20 = 40, and 40 / 50 = 0.8. If the
        ' factor is zero or negative, the power never reaches a positive target.
        MP = (HIn + COut) / 2 - MT
        MP /= 50

        ' Мощность охлаждения одного куба
        PC = Val(Me.txtCPower.Text)
        HIn = Val(Me.txtCIn.Text)
        COut = Val(Me.txtCOut.Text)
        MT = Val(Me.txtCRoom.Text)
        ' Mirror of the heating factor: room temperature minus the average water temperature. For
        ' example, room 27, inlet 7 and outlet 12 give 27 − 9.5 = 17.5, and 17.5 / 15.5 ≈ 1.13.
        MR = MT - (HIn + COut) / 2
        MR /= 15.5

        AddingCC = 0
        ' The combo item is read as a percentage of 2300 rpm. An item of 50 gives 1150, so only
        ' speeds of 1150 or less pass the speed test.
        MaxISpeed = Val(cmbISpeed.SelectedItem.ToString) / 100 * 2300
        Nh = Val(txtNoise.Text)
        ' целевая функция (Y)
        iCriteria = 0
        ' The bits are 1 = heating, 2 = cooling, 4 = noise, 8 = fan speed. If nothing is checked,
        ' iCriteria is 0, no case matches, and the list stays empty.
        If cbxH.Checked Then iCriteria += 1 ' Оборогрев
        If cbxC.Checked Then iCriteria += 2 ' Охлаждение
        If cbxNoise.Checked Then iCriteria += 4 ' Шум
        If cbxSpeed.Checked Then iCriteria += 8 ' Мощность вент-ра

        IsGood = False
        ' The search runs unit count c from 1 to 100, then block count j from 1 to 4, then speed k
        ' from 750 to 2300 in steps of 50. It ends after the first c that yields any hit. That
        ' gives the fewest units, at most one row per block count, and the lowest speed that
        ' qualifies.
        For c = 1 To 100
            ' Номер блока
            For j = 1 To 4
                ' Номер K - числа оборотов 750-2300 с шагом 50
                For k = 750 To 2300 Step 50
                    ' Рассчитываем мощность (охлаждение и нагрев)
                    PowerPerBlock = (0.496 * k ^ 0.95 + 33) * MP * j * c
                    CoolingPerBlock = (0.1984 * k ^ 0.95 + 13.2) * MR * j * c
                    ' Уровень шума для каждой итерации
                    Noise = 0.002 * (k ^ 1.255) + 1.3
                    ' Larger units add a fixed offset to the noise: +3, +5 or +6 dB for 2, 3 or 4
                    ' blocks; one block adds nothing.
                    Select Case j
                        Case 2
                            Noise = Noise + 3
                        Case 3
                            Noise = Noise + 5
                        Case 4
                            Noise = Noise + 6
                    End Select
                    IsGood = False
                    ' Each case tests exactly the conditions whose bits make up the criteria
                    ' value. Noise and speed only restrict a heating or cooling target and never
                    ' raise capacity.
                    Select Case iCriteria
                        Case 1 ' Оборогрев
                            If PowerPerBlock >= PH Then IsGood = True
                        Case 2 ' Охлаждение
                            If CoolingPerBlock >= PC Then IsGood = True
                        Case 3 ' Оборогрев + Охлаждение 
                            If PowerPerBlock >= PH AndAlso CoolingPerBlock >= PC Then IsGood = True

                        Case 4 ' Шум 
                            If Noise <= Nh Then IsGood = True
                        Case 5 ' Шум + Оборогрев
                            If Noise <= Nh AndAlso PowerPerBlock >= PH Then IsGood = True
                        Case 6 ' Шум + Охлаждение
                            If Noise <= Nh AndAlso CoolingPerBlock >= PC Then IsGood = True
                        Case 7 ' Шум + Оборогрев + Охлаждение
                            If Noise <= Nh AndAlso PowerPerBlock >= PH AndAlso CoolingPerBlock >= PC Then IsGood = True

                        Case 8 ' Мощность вент-ра
                            If k <= MaxISpeed Then IsGood = True
                        Case 9 ' Мощность вент-ра + Оборогрев
                            If k <= MaxISpeed AndAlso PowerPerBlock >= PH Then IsGood = True
                        Case 10 ' Мощность вент-ра + Охлаждение
                            If k <= MaxISpeed AndAlso CoolingPerBlock >= PC Then IsGood = True
                        Case 11 ' Мощность вент-ра + Оборогрев + Охлаждение
                            If k <= MaxISpeed AndAlso PowerPerBlock >= PH AndAlso CoolingPerBlock >= PC Then IsGood = True

                        Case 12 ' Мощность вент-ра + Шум
                            If k <= MaxISpeed AndAlso Noise <= Nh Then IsGood = True
                        Case 13 ' Мощность вент-ра + Шум + Оборогрев
                            If k <= MaxISpeed AndAlso Noise <= Nh AndAlso PowerPerBlock >= PH Then IsGood = True
                        Case 14 ' Мощность вент-ра + Шум + Охлаждение
                            If k <= MaxISpeed AndAlso Noise <= Nh AndAlso CoolingPerBlock >= PC Then IsGood = True
                        Case 15 ' Мощность вент-ра + Шум + Оборогрев + Охлаждение
                            If k <= MaxISpeed AndAlso Noise <= Nh AndAlso PowerPerBlock >= PH AndAlso CoolingPerBlock >= PC Then IsGood = True
                    End Select

                    If IsGood Then
                        ' The array grows by one for each hit, so AddingCC always equals the
                        ' number of rows added to the list.
                        ReDim Preserve uClima(AddingCC)
                        uClima(AddingCC).Blocks = j
                        uClima(AddingCC).RPM = k
                        uClima(AddingCC).Count = c
                        ' Stored power and cooling are for one unit, without the c multiplier, and
                        ' the double-click handler multiplies them back. The Integer fields round
                        ' the Double values on assignment.
                        uClima(AddingCC).Power = (0.496 * k ^ 0.95 + 33) * MP * j
                        uClima(AddingCC).Cooling = (0.1984 * k ^ 0.95 + 13.2) * MR * j
                        ' PowerPerBlock is reused here only for the display percentage: k / 23,
                        ' rounded. For example, 1150 rpm shows as 50%.
                        PowerPerBlock = Math.Round(k / 23, 0)
                        uClima(AddingCC).Noise = Noise
                        tStr = "CLCF-" & j & " (мощность " & PowerPerBlock
                        tStr &= "%, " & c.ToString & " шт.)"
                        Me.lstModels.Items.Add(tStr)
                        AddingCC += 1
                        ' Leaves only the speed loop, so the search keeps the lowest qualifying
                        ' speed for this block count and moves on to the next block count.
                        Exit For
                    End If
                Next
            Next
            ' Once any block count has matched at this unit count, larger counts are not tried.
            If Me.lstModels.Items.Count > 0 Then Exit For
        Next
    End Sub

    Private Sub lstModels_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstModels.MouseDoubleClick
        Dim pNum As Integer
        Dim tStr As String
        Dim uCode As String
        Dim fLine As DBFields

        Me.txtParams.Text = "Идет загрузка данных, пожалуйста, подождите..."

        Try
            ' Exits quietly when no search has produced results or no row is selected; the loading
            ' text set above then stays in the box.
            If IsNothing(Me.uClima) Then Exit Sub
            pNum = Me.lstModels.SelectedIndex
            If pNum < 0 Then Exit Sub
        Catch ex As Exception
            MsgBox("Get it: " & ex.Message)
        End Try

        ' The model code is built from fixed text plus a segment chosen by block count. Blocks is
        ' always 1 to 4 because it comes from the search loop.
        uCode = "CLCF" & "0.008"
        Select Case Me.uClima(pNum).Blocks
            Case 1 : uCode &= "057"
            Case 2 : uCode &= "097"
            Case 3 : uCode &= "137"
            Case 4 : uCode &= "177"
        End Select
        uCode &= "17/SNA"
        tStr = "Код встраиваемой в пол модели с решеткой SNA: " & uCode & vbNewLine
        ' The wall-mounted code is the floor code with "F0" replaced by "W0".
        tStr &= "Код настенной модели с решеткой SNA: " & Replace(uCode, "F0", "W0") & vbNewLine
        tStr &= "Скорость вращения вентилятора: " & FormatNumber(Me.uClima(pNum).RPM, 0, , , True) & " оборотов в минуту" & vbNewLine
        tStr &= "Мощность одного прибора (отопление): " & FormatNumber(Me.uClima(pNum).Power, 0, , , True) & " Вт" & vbNewLine
        tStr &= "Мощность одного прибора (охлаждение): " & FormatNumber(Me.uClima(pNum).Cooling, 0, , , True) & " Вт" & vbNewLine
        tStr &= "Уровень шума одного прибора: " & Me.uClima(pNum).Noise & " дБА" & vbNewLine
        ' Consumed power scales with block count at 3.5 W per block; two blocks give 7 W.
        tStr &= "Потребляемая мощность одного прибора: " & Me.uClima(pNum).Blocks * 3.5 & " Вт" & vbNewLine
        ' The price lines appear only when the lookup returns a non-empty code for the built model
        ' code.
        fLine = FindAccessDBCode(uCode)
        If fLine.sCode <> vbNullString Then
            ' The price is rounded to one decimal before it is shown with two, and the total below
            ' uses this rounded price.
            fLine.dFullPrice = Math.Round(fLine.dFullPrice, 1)
            tStr &= "Цена одного прибора: " & FormatNumber(fLine.dFullPrice, 2, , , True) & " €"
        End If

        ' The summary section appears only when more than one unit was chosen.
        If Me.uClima(pNum).Count > 1 Then
            Dim TotalNoise As Double
            ' The total noise adds 10·log10((Count − 1) · Blocks) dB to the single-unit noise. For
            ' example, 3 units of 2 blocks give log10(4) · 10 ≈ 6.02, so a 30 dB unit reports
            ' about 36 dB.
            TotalNoise = (Me.uClima(pNum).Count - 1) * Me.uClima(pNum).Blocks
            TotalNoise = Math.Log10(TotalNoise) * 10
            TotalNoise += Me.uClima(pNum).Noise
            TotalNoise = Math.Round(TotalNoise, 0)
            tStr &= vbNewLine

            tStr &= "Суммарная мощность всех приборов (отопление): " & FormatNumber(Me.uClima(pNum).Power * Me.uClima(pNum).Count, 0, , , True) & " Вт" & vbNewLine
            tStr &= "Суммарная мощность всех приборов (охлаждение): " & FormatNumber(Me.uClima(pNum).Cooling * Me.uClima(pNum).Count, 0, , , True) & " Вт" & vbNewLine
            tStr &= "Суммарный уровень шума всех приборов: " & TotalNoise & " дБА" & vbNewLine
            If fLine.sCode <> vbNullString Then tStr &= "Суммарная стоимость всех приборов: " & FormatNumber(fLine.dFullPrice * Me.uClima(pNum).Count, 2, , , True) & " €" & vbNewLine
            tStr &= "Суммарная потребляемая мощность всех приборов: " & Me.uClima(pNum).Blocks * 3.5 * Me.uClima(pNum).Count & " Вт"
        End If

        Me.txtParams.Text = tStr
    End Sub

    ''' <summary>
    ''' Turning heating on or off enables or disables its labels, inputs and icon together, so the
    ''' disabled fields stay visible but cannot be edited.
    ''' </summary>
    Private Sub cbxH_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxH.CheckedChanged
        Dim bValue As Boolean
        bValue = Me.cbxH.Checked
        Me.lblHIn.Enabled = bValue
        Me.lblHOut.Enabled = bValue
        Me.lblHPower.Enabled = bValue
        Me.lblHRoom.Enabled = bValue
        Me.txtHIn.Enabled = bValue
        Me.txtHOut.Enabled = bValue
        Me.txtHPower.Enabled = bValue
        Me.txtHRoom.Enabled = bValue
        Me.pbxSun.Enabled = bValue
        ' If both heating and cooling are off, noise and speed are unchecked and disabled. Through
        ' the UI, this keeps iCriteria from holding only the noise or speed bits.
        If Not Me.cbxC.Checked AndAlso Not Me.cbxH.Checked Then
            Me.cbxNoise.Checked = False
            Me.cbxSpeed.Checked = False
            Me.gbxNoise.Enabled = False
            Me.gbxSpeed.Enabled = False
        Else
            Me.gbxNoise.Enabled = True
            Me.gbxSpeed.Enabled = True
        End If
    End Sub

    Private Sub cbxC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxC.CheckedChanged
        Dim bValue As Boolean
        bValue = Me.cbxC.Checked
        Me.lblCIn.Enabled = bValue
        Me.lblCOut.Enabled = bValue
        Me.lblCPower.Enabled = bValue
        Me.lblCRoom.Enabled = bValue
        Me.txtCIn.Enabled = bValue
        Me.txtCOut.Enabled = bValue
        Me.txtCPower.Enabled = bValue
        Me.txtCRoom.Enabled = bValue
        Me.pbxSnow.Enabled = bValue
        ' Same rule as the heating handler, run again here so the noise and speed groups are
        ' correct whichever of the two boxes changed last.
        If Not Me.cbxC.Checked AndAlso Not Me.cbxH.Checked Then
            Me.cbxNoise.Checked = False
            Me.cbxSpeed.Checked = False
            Me.gbxNoise.Enabled = False
            Me.gbxSpeed.Enabled = False
        Else
            Me.gbxNoise.Enabled = True
            Me.gbxSpeed.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only enables or disables the noise input; the threshold is read only when the noise bit is
    ''' part of the criteria.
    ''' </summary>
    Private Sub cbxNoise_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbxNoise.CheckedChanged
        Dim bValue As Boolean
        bValue = Me.cbxNoise.Checked
        Me.lblNoise.Enabled = bValue
        Me.txtNoise.Enabled = bValue
    End Sub


    ''' <summary>
    ''' The speed combo stays selected even while disabled, because the calculation reads it every
    ''' time it runs, whether or not speed is ticked.
    ''' </summary>
    Private Sub cbxSpeed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxSpeed.CheckedChanged
        Dim bValue As Boolean
        bValue = Me.cbxSpeed.Checked
        Me.lblSpeed.Enabled = bValue
        Me.cmbISpeed.Enabled = bValue
    End Sub

End Class
