' Drives the calculation form: the grille and frame pickers fill their colour lists from the
' selected class's catalogue data, and cmdFind_Click reads every selector into an input record,
' passes it to Calculate_All and renders the result as an HTML page in webMain. cmdFind_Click also
' fills the shared uIUFields record and the bCodeSuccess flag, which other handlers such as
' cmdDelta_Click and the audit menu rely on after calling it. All lookups index uRendario by
' iClassIndex, so that index must be set before any handler here runs. The picture-box handlers
' act as a tab strip using Tag and a three-image set per tab.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The combo's item order must match the sGrille array, because SelectedIndex is used directly
    ''' as the array index.
    ''' </summary>
    Private Sub cmbGrille_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGrille.SelectedIndexChanged
        cmbGrilleColor.Items.Clear()

        Dim i As Integer
        If Not (IsNothing(uRendario(iClassIndex).Info.sGrille(cmbGrille.SelectedIndex).sColors)) Then
            cmbGrilleColor.Enabled = True
            lblGrilleColor.Enabled = True
            For i = 0 To UBound(uRendario(iClassIndex).Info.sGrille(cmbGrille.SelectedIndex).sColors)
                cmbGrilleColor.Items.Add(uRendario(iClassIndex).Info.sGrille(cmbGrille.SelectedIndex).sColors(i))
            Next i
            ' Preselects the first colour so a later calculation never reads an empty colour text
            ' while the list is enabled.
            cmbGrilleColor.SelectedIndex = 0
        Else
            cmbGrilleColor.Enabled = False
            lblGrilleColor.Enabled = False
        End If

        If Not IsNothing(uRendario(iClassIndex).Info.sFrames) Then
            ' Setting Text to a matching item changes cmbFrame's selection, which raises
            ' cmbFrame_SelectedIndexChanged and so refreshes the frame colours too.
            cmbFrame.Text = uRendario(iClassIndex).StandartFrameForGrille(cmbGrille.Text)
        End If
    End Sub

    Private Sub cmbFrame_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFrame.SelectedIndexChanged
        cmbFrameColor.Items.Clear()

        Dim i As Integer
        ' SelectedIndex is -1 when the typed text matches no item; AndAlso stops sFrames from
        ' being indexed with -1 in that case.
        If cmbFrame.SelectedIndex >= 0 AndAlso Not IsNothing(uRendario(iClassIndex).Info.sFrames(cmbFrame.SelectedIndex).sColors) Then
            cmbFrameColor.Enabled = True
            lblFrameColor.Enabled = True
            For i = 0 To UBound(uRendario(iClassIndex).Info.sFrames(cmbFrame.SelectedIndex).sColors)
                cmbFrameColor.Items.Add(uRendario(iClassIndex).Info.sFrames(cmbFrame.SelectedIndex).sColors(i))
            Next i
            cmbFrameColor.SelectedIndex = 0
        Else
            cmbFrameColor.Enabled = False
            lblFrameColor.Enabled = False
        End If
    End Sub

    Private Sub cmdSaveToLotus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveToLotus.Click
        If bLotusOn Then
            ' Both handlers are called with Nothing arguments, so they must not depend on sender
            ' or e.
            mnuListLotus_Click(Nothing, Nothing)
        Else
            mnuListXML_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub cmdDelta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelta.Click
        Dim dOldTemp As Double
        dOldTemp = dDelta
        frmDelta.ShowDialog()
        cmdDelta.Text = "∆T, ºC = " & CStr(dDelta)

        ' Recalculates only if the dialog changed dDelta and a result page is already shown, so
        ' the displayed power always matches the button text.
        If dOldTemp <> dDelta Then
            If webMain.DocumentText <> Nothing Then
                cmdFind_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim sInParams As New csRendario.IN_PRODUCT_DESC
        Dim sOutParams As New csRendario.OUT_PRODUCT_DESC
        Dim sHtml As String
        Dim sWarning As String
        Dim dPower As Double
        Dim bRAL As Boolean
        Dim sRAL As String
        Dim dRAL As Double

        sInParams.sType = cmbType.Text
        ' Any failed check shows an error page, clears bCodeSuccess and returns before
        ' Calculate_All, leaving uIUFields as it was.
        If Not IsNumeric(cmbHeight.Text) Then
            Call Show_HTML("Неверно указана высота прибора!")
            bCodeSuccess = False
            Exit Sub
        Else
            ' CInt rounds rather than truncates, so "1000.6" becomes 1001.
            sInParams.iHeight = CInt(cmbHeight.Text)
        End If

        If Not IsNumeric(cmbLength.Text) Then
            Call Show_HTML("Неверно указана длина прибора!")
            bCodeSuccess = False
            Exit Sub
        Else
            sInParams.iLength = CInt(cmbLength.Text)
        End If

        sInParams.sColor = cmbColor.Text
        sInParams.sConnection = cmbConnection.Text
        sInParams.bNS = cbxNS.Checked
        sInParams.sFeetColor = cmbFeetColor.Text
        sInParams.sFeet = cmbFeet.Text
        sInParams.sVersion = cmbVersion.Text
        sInParams.sFrame = cmbFrame.Text
        sInParams.sFrameColor = cmbFrameColor.Text
        sInParams.sGrille = cmbGrille.Text
        sInParams.sGrilleColor = cmbGrilleColor.Text
        sInParams.sCorner = cmbCorner.Text

        If uRendario(iClassIndex).Calculate_All(sInParams, sOutParams) = True Then
            Dim sProdName As String
            sHtml = "<HTML><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""/><title>" & Application.ProductName & "</title></head><body>"
            sHtml &= "<center><font face='Verdana' size='2'><b>"
            sHtml &= "<table width='100%' cellpadding=3 cellspacing=1 border=1 style='font-size: 90%; font-family: verdana'><tr><td colspan=2 align=center><b>Основная информация</b></td></tr><tr><td><b>Код</b></td><td>" & sOutParams.sCode & "</td></tr>"
            sHtml &= "<tr><td><b>Наименование</b></td><td>"
            sProdName = sOutParams.sName
            ' The suffix depends on the product family. A frame of length 1000 and type "300" gets
            ' " <frame> L1000 W300"; a grille of the same size gets " <grille> L1000.8 W300".
            If sOutParams.sName.Contains("Рамка Rendario") Or sOutParams.sName.Contains("Z-образная рамка Rendario") Then
                sProdName &= " " & sInParams.sFrame
                sProdName &= " L" & CStr(sInParams.iLength)
                sProdName &= " W" & sInParams.sType
            ElseIf sOutParams.sName.Contains("Решетка Rendario") Then
                sProdName &= " " & sInParams.sGrille
                sProdName &= " L" & CStr(sInParams.iLength) & ".8"
                If sInParams.sType <> Nothing Then sProdName &= " W" & sInParams.sType
            ElseIf sOutParams.sName.Contains("Комплект из рамки и решетки") Or _
                   sOutParams.sName.Contains("Комплект из Z-образной рамки и решетки") Then
                sProdName &= " L" & CStr(sInParams.iLength)
                sProdName &= " W" & sInParams.sType
            ElseIf sOutParams.sName.Contains("Кожух для радиатора Rendario Knockonwood") Then
                sProdName &= " T" & sInParams.sType
                sProdName &= " H" & CStr(sInParams.iHeight)
                sProdName &= " L" & CStr(sInParams.iLength)
            Else
                If sInParams.iHeight > 0 Then
                    sProdName &= " H" & CStr(sInParams.iHeight)
                End If

                If sInParams.iLength > 0 Then
                    sProdName &= " L" & CStr(sInParams.iLength)
                End If

                If sInParams.sType <> Nothing Then
                    If IsNumeric(sInParams.sType) Then
                        sProdName &= " T" & sInParams.sType
                    End If
                End If
            End If
            sHtml &= sProdName
            sHtml &= "</td></tr>"

            sHtml &= "<tr><td><b>Мощность, Вт</b></td><td>"
            If sOutParams.dBasePower > 0 Then
                ' Scales the power measured at ∆T = 50 ºC by (∆T/50)^n. For example, base 1000 W,
                ' ∆T 25 and n 1.3 give 1000 × 0.5^1.3 ≈ 406 W; at ∆T 50 the result equals the base
                ' power.
                dPower = sOutParams.dBasePower * (dDelta / 50) ^ (sOutParams.dNValue)
                sHtml &= Format(dPower, "0") & " (∆T = " & CStr(dDelta) & " ºC); " & Format(sOutParams.dBasePower, "0") & " (∆T = 50 ºC)"
            Else
                sHtml &= "Нет данных"
            End If
            sHtml &= "</td></tr><tr><td><b>Цена</b></td><td>" & Format(sOutParams.dPrice, "0.00 €") & "</td></tr>"

            sHtml &= "<tr><td><b>Вес, кг</b></td><td>"
            ' Zero or negative weight is shown as having no data rather than as a number.
            If sOutParams.dWeight > 0 Then
                sHtml &= CStr(sOutParams.dWeight) & "</td>"
            Else
                sHtml &= "Нет данных"
            End If
            sHtml &= "</td></tr></table></b></center>"

            sWarning = Nothing
            ' Codes containing "RAL" get the colour surcharge note, except codes starting with
            ' "MOOW"; the surcharge amount dRAL comes from GetJHLCodes under the key "JHL.RAL".
            If sOutParams.sCode.Contains("RAL") = True Then
                If Strings.Left(sOutParams.sCode, 4) <> "MOOW" Then
                    bRAL = GetJHLCodes("JHL.RAL", sRAL, dRAL)
                    sWarning = "Обратите внимание, продукт имеет нестандартный цвет. При размещении данного заказа необходимо будет доплатить "
                    sWarning &= FormatNumber(dRAL, 2, TriState.True) & " € за каждую партию, одинаковую по цвету (за каждый цвет RAL). Количество приборов в партии не имеет значения."
                End If
            End If
            ' The blank-line separator is added only when the surcharge note exists, so a product
            ' warning alone starts without leading line breaks.
            If sWarning <> Nothing Then
                sWarning &= vbNewLine & vbNewLine
            End If
            sWarning &= sOutParams.sWarning
            sHtml &= "<p align=justify><b><font color=red>" & sWarning & "</font></b></p>"
            sHtml &= "<b>Дополнительная информация о расчетах:</b><br>"

            ' uIUFields keeps the last successful result, with the built name and not the bare
            ' catalogue name, for the export and list handlers to read.
            uIUFields.sCode = sOutParams.sCode
            uIUFields.sName = sProdName
            uIUFields.dPrice = sOutParams.dPrice
            ' Negative weights are stored as 0 so the exported record never carries a negative
            ' value.
            If sOutParams.dWeight < 0 Then sOutParams.dWeight = 0
            uIUFields.dWeight = sOutParams.dWeight
            uIUFields.sDiscount = sOutParams.sDiscount
            uIUFields.sGroup = sOutParams.sGroup
            ' An empty warning compares equal to Nothing in VB string comparison, so iWarning is 1
            ' only when some warning text exists.
            If sWarning <> Nothing Then
                uIUFields.iWarning = 1
            Else
                uIUFields.iWarning = 0
            End If

            sHtml &= sOutParams.sDesc
            ' The replacement runs over the whole page, so line breaks in the warnings and in
            ' sDesc all become visible <br> breaks.
            sHtml = sHtml.Replace(vbNewLine, "<br>")

            bCodeSuccess = True

            ' When called from the audit menu, only bCodeSuccess and uIUFields are updated and the
            ' page shown in webMain stays unchanged.
            If Not sender Is mnuAudit Then
                webMain.DocumentText = sHtml & "</font></body></html>"
                webMain.Focus()
            End If
        Else
            bCodeSuccess = False
            Call Show_HTML("Прибор с такими параметрами не найден!")
        End If
    End Sub

    ''' <summary>
    ''' Tag 2 marks the active tab. Image index 0 is the normal picture, 1 the hover picture and 2
    ''' the active one. Access through sender is late-bound, so every handled control must expose
    ''' Tag, Name and Image.
    ''' </summary>
    Public Sub pbxTAB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxTABLow.Click, pbxTABDesign.Click, pbxTABTop.Click, pbxTABParts.Click, pbxTABDB.Click, pbxTABUnit.Click, pbxTABClima.Click
        If sender.Tag = 2 Then Exit Sub

        Select Case sender.Name
            ' The four group tabs are mutually exclusive: each loads its group, shows its active
            ' image and resets the other three to image 0 and Tag 0.
            Case pbxTABLow.Name
                Load_Group(0)
                sender.Image = imgTABLow(2)
                pbxTABDesign.Image = imgTABDesign(0)
                pbxTABDesign.Tag = 0
                pbxTABTop.Image = imgTABTop(0)
                pbxTABTop.Tag = 0
                pbxTABParts.Image = imgTABParts(0)
                pbxTABParts.Tag = 0
            Case pbxTABDesign.Name
                Load_Group(1)
                sender.Image = imgTABDesign(2)
                pbxTABLow.Image = imgTABLow(0)
                pbxTABLow.Tag = 0
                pbxTABTop.Image = imgTABTop(0)
                pbxTABTop.Tag = 0
                pbxTABParts.Image = imgTABParts(0)
                pbxTABParts.Tag = 0
            Case pbxTABTop.Name
                Load_Group(2)
                sender.Image = imgTABTop(2)
                pbxTABLow.Image = imgTABLow(0)
                pbxTABLow.Tag = 0
                pbxTABDesign.Image = imgTABDesign(0)
                pbxTABDesign.Tag = 0
                pbxTABParts.Image = imgTABParts(0)
                pbxTABParts.Tag = 0
            Case pbxTABParts.Name
                Load_Group(3)
                sender.Image = imgTABParts(2)
                pbxTABLow.Image = imgTABLow(0)
                pbxTABLow.Tag = 0
                pbxTABDesign.Image = imgTABDesign(0)
                pbxTABDesign.Tag = 0
                pbxTABTop.Image = imgTABTop(0)
                pbxTABTop.Tag = 0
            Case pbxTABDB.Name
                ' The database, unit and clima tabs open their forms at the screen's top-left
                ' corner and leave through Exit Sub before Tag is set, so they never become the
                ' active tab.
                frmSearch.Show()
                frmSearch.Top = 0
                frmSearch.Left = 0
                If frmSearch.Focused = False Then frmSearch.Focus()
                Exit Sub
            Case pbxTABUnit.Name
                frmUH.Show()
                frmUH.Top = 0
                frmUH.Left = 0
                If frmUH.Focused = False Then frmUH.Focus()
                Exit Sub
            Case pbxTABClima.Name
                frmCC.Show()
                frmCC.Top = 0
                frmCC.Left = 0
                If frmCC.Focused = False Then frmCC.Focus()
                Exit Sub
        End Select
        ' Reached only by the four group tabs; marking the tab active makes later clicks and
        ' hovers on it return at once.
        sender.Tag = 2
    End Sub

    Private Sub pbxTAB_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTABLow.MouseEnter, pbxTABDesign.MouseEnter, pbxTABTop.MouseEnter, pbxTABParts.MouseEnter, pbxTABDB.MouseEnter, pbxTABUnit.MouseEnter, pbxTABClima.MouseEnter
        ' The active tab keeps its active image, so hovering over it does not replace that picture
        ' with the hover one.
        If sender.Tag = 2 Then Exit Sub

        Select Case sender.Name
            Case pbxTABLow.Name
                sender.Image = imgTABLow(1)
            Case pbxTABDesign.Name
                sender.Image = imgTABDesign(1)
            Case pbxTABTop.Name
                sender.Image = imgTABTop(1)
            Case pbxTABParts.Name
                sender.Image = imgTABParts(1)
            Case pbxTABDB.Name
                sender.Image = imgTABDB(1)
            Case pbxTABUnit.Name
                sender.Image = imgTABUnit(1)
            Case pbxTABClima.Name
                sender.Image = imgTABClima(1)
        End Select
    End Sub
End Class
