' Drives the picture boxes that act as tab buttons and photo arrows, the photo frame, and the menu
' commands for the info page, the item list and the audit. Hover and press states swap images from
' per-control arrays where index 0 is idle, 1 is hover and 2 is pressed. The arrows move
' iPixIndex, then Show_Pix builds a file name from the current class entry and that index and
' either loads it or steps the index back. The info commands work on whatever Show_HTML last put
' into webMain and refuse to act when it holds NO_INFO. The list commands read uLotusArray, and
' the audit reads bCodeSuccess after each cmdFind_Click run.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region " Переменные "

    ' -- Таблица информации для передачи в Лотус --

    ' -- Массив картинок для вкладок --

    ' -- Массив картинок для стрелок --

    ' -- Картинка-пустышка для фоторамки --

#End Region


#Region " Картинки "

    ''' <summary>
    ''' A Tag of 2 marks the active tab, whose image is left alone; every other tab drops back to
    ''' image 0 of its own array.
    ''' </summary>
    Private Sub pbxTAB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTABParts.MouseLeave, pbxTABUnit.MouseLeave, pbxTABClima.MouseLeave, pbxTABTop.MouseLeave, pbxTABLow.MouseLeave, pbxTABDesign.MouseLeave, pbxTABDB.MouseLeave
        If sender.Tag <> 2 Then ' не активная вкладка
            ' The handler is shared by all tab boxes, so the sender's name picks which image array
            ' to use.
            Select Case sender.Name
                Case pbxTABLow.Name : sender.Image = imgTABLow(0)
                Case pbxTABDesign.Name : sender.Image = imgTABDesign(0)
                Case pbxTABTop.Name : sender.Image = imgTABTop(0)
                Case pbxTABParts.Name : sender.Image = imgTABParts(0)
                Case pbxTABDB.Name : sender.Image = imgTABDB(0)
                Case pbxTABUnit.Name : sender.Image = imgTABUnit(0)
                Case pbxTABClima.Name : sender.Image = imgTABClima(0)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Left stops at 1, so the index never goes below 1; right has no upper bound and relies on
    ''' Show_Pix to step back. Example: photos 001 to 003 exist and the index is 3, so right gives
    ''' 4, no file 004 is found, and the index returns to 3 with photo 003 still shown.
    ''' </summary>
    Public Sub pbxArrows_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseDown, pbxRight.MouseDown
        Select Case sender.name
            Case pbxLeft.Name
                sender.image = imgArrowL(2)
                If iPixIndex > 1 Then iPixIndex -= 1

            Case pbxRight.Name
                sender.image = imgArrowR(2)
                iPixIndex += 1
        End Select

        ' Runs on every press, even when left is already at 1, which reloads the same file.
        Show_Pix()

    End Sub

    ''' <summary>
    ''' On release the pointer is still over the arrow, so it returns to the hover image rather than
    ''' the idle one.
    ''' </summary>
    Private Sub pbxArrows_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbxLeft.MouseUp, pbxRight.MouseUp
        Select Case sender.name
            Case pbxLeft.Name : sender.image = imgArrowL(1)
            Case pbxRight.Name : sender.image = imgArrowR(1)
        End Select
    End Sub

    Private Sub pbxArrows_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseEnter, pbxRight.MouseEnter
        Select Case sender.name
            Case pbxLeft.Name : sender.image = imgArrowL(1)
            Case pbxRight.Name : sender.image = imgArrowR(1)
        End Select
    End Sub

    Private Sub pbxArrows_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxLeft.MouseLeave, pbxRight.MouseLeave
        Select Case sender.name
            Case pbxLeft.Name : sender.image = imgArrowL(0)
            Case pbxRight.Name : sender.image = imgArrowR(0)
        End Select
    End Sub

    ''' <summary>
    ''' Example: class name "A" and index 7 give IMAGES_PATH &amp; "A - 007.jpg"; the name is
    ''' appended to IMAGES_PATH as is, with no separator added.
    ''' </summary>
    Public Sub Show_Pix()
        Dim sFile As String

        sFile = IMAGES_PATH & uRendario(iClassIndex).Info.sName & " - " & _
                Format(iPixIndex, "000") & ".jpg"

        If File.Exists(sFile) Then

            pbxPhoto.Load(sFile)
            ' A Nothing tag marks a real photo; pbxPhoto_Click opens the viewer only in that
            ' state.
            pbxPhoto.Tag = Nothing
            pbxPhoto.Cursor = Cursors.Hand

            pbxLeft.Enabled = True
            pbxRight.Enabled = True

        ElseIf iPixIndex > 1 Then

            ' Only the index is stepped back and nothing is reloaded, so the photo already shown
            ' stays in place. It steps back one place only, which matches the one-step moves of
            ' the arrows.
            iPixIndex -= 1

        Else
            ' Reached when photo 001 is missing. The tag becomes a non-empty string so clicks are
            ' ignored, and both arrows are disabled until a later Show_Pix call finds a file.
            pbxPhoto.Image = imgEmpty
            pbxPhoto.Tag = vbNewLine
            pbxPhoto.Cursor = Cursors.Default

            pbxLeft.Enabled = False
            pbxRight.Enabled = False
        End If
    End Sub

    Private Sub pbxPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxPhoto.Click
        ' A string compared with Nothing counts as empty, so vbNewLine fails this test and the
        ' placeholder image never opens the viewer.
        If pbxPhoto.Tag = Nothing Then
            frmPix.Text = uRendario(iClassIndex).Info.sName
            frmPix.BackgroundImage = pbxPhoto.Image
            frmPix.ShowDialog(Me)
        End If
    End Sub

#End Region


#Region " Меню "

    Private Sub ПредварительныйПросмотрToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoPreview.Click
        ' Or evaluates both sides; an empty page or one showing the NO_INFO message re-shows that
        ' message instead of opening the preview.
        If webMain.DocumentText = Nothing Or webMain.DocumentText.Contains(NO_INFO) Then
            Show_HTML(NO_INFO)
        Else
            webMain.ShowPrintPreviewDialog()
        End If
    End Sub

    Private Sub mnuInfoPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoPrint.Click
        ' Same guard as the preview: only real content is sent to the printer.
        If webMain.DocumentText = Nothing Or webMain.DocumentText.Contains(NO_INFO) Then
            Show_HTML(NO_INFO)
        Else
            webMain.ShowPrintDialog()
        End If
    End Sub

    Private Sub mnuListXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListXML.Click
        Dim uItem As LotusFields
        Dim sErr As String = Nothing

        ' A Nothing array means no items have been added yet, so there is nothing to export.
        If IsNothing(uLotusArray) Then
            MsgBox("Сначала добавьте позиции в список!", vbInformation) : Exit Sub
        End If

        Dim svdMain As New SaveFileDialog
        With svdMain
            .Filter = "XML-документ|*.xml"
            .Title = "Сохранение таблицы в файл..."
            .FileName = Application.ProductName
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
        End With

        ' Typed columns keep weight and price as Double in the file, one row per LotusFields entry
        ' in array order.
        Dim dtbMain As New DataTable
        With dtbMain
            .Columns.Add("Код", System.Type.GetType("System.String"))
            .Columns.Add("Наименование", System.Type.GetType("System.String"))
            .Columns.Add("Вес, кг", System.Type.GetType("System.Double"))
            .Columns.Add("Цена, €", System.Type.GetType("System.Double"))
        End With

        sErr = Nothing
        For Each uItem In uLotusArray
            dtbMain.Rows.Add(uItem.sCode, uItem.sName, _
                             uItem.dWeight, uItem.dPrice)
        Next

        If svdMain.FileName <> "" Then
            Try
                ' WriteXml needs a table name to serialize a DataTable, and this name also becomes
                ' the element name of each row.
                dtbMain.TableName = Application.ProductName
                dtbMain.WriteXml(svdMain.FileName, True)
            Catch ex As Exception
                ' Failure is reported and the method returns before the success message.
                sErr = "При сохранении произошла ошибка: " & ex.Message
                MsgBox(sErr, vbExclamation) : Exit Sub
            End Try

            sErr = "Файл успешно сохранен!"
            MsgBox(sErr, vbInformation)
        End If

    End Sub

    Private Sub mnuListLotus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuListLotus.Click
        Dim bCheck As Boolean, sMsg As String = Nothing

        If IsNothing(uLotusArray) Then
            MsgBox("Сначала добавьте позиции в список!", vbInformation) : Exit Sub
        End If

        ' The result and sMsg decide the outcome: on success the list and its codes are cleared,
        ' and on failure a message is shown only if sMsg is non-empty.
        bCheck = Save_Cards(uLotusArray, sMsg)

        If bCheck = True Then
            uLotusArray = Nothing
            lstCodes.Items.Clear()
            MsgBox(sMsg, vbInformation)
        ElseIf sMsg <> Nothing Then
            MsgBox(sMsg, vbExclamation)
        End If

    End Sub

    Private Sub mnuAudit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAudit.Click
        Dim x As Integer, y As Integer, z As Integer, d As Integer, i As Integer, iErrors As Integer
        Dim sMsg As String = Nothing

        Dim iVerCount As Integer = 0
        iErrors = 0

        ' Each count is read after the outer selection is set, so every list is walked as it
        ' stands at that moment.
        For x = 0 To cmbModel.Items.Count - 1
            cmbModel.SelectedIndex = x                          ' Профиль

            For y = 0 To cmbType.Items.Count - 1
                cmbType.SelectedIndex = y                       ' Тип панели

                For z = 0 To cmbHeight.Items.Count - 1
                    cmbHeight.SelectedIndex = z                 ' Высота

                    For d = 0 To cmbLength.Items.Count - 1
                        cmbLength.SelectedIndex = d             ' Длина

                        ' With 3 versions i runs 0 to 2; with none there is still one pass at i =
                        ' 0, with no version selected.
                        iVerCount = cmbVersion.Items.Count      ' Кол-во версий
                        If iVerCount > 0 Then iVerCount -= 1

                        For i = 0 To iVerCount
                            If cmbVersion.Items.Count > 0 Then
                                cmbVersion.SelectedIndex = i   ' Версия
                            End If

                            ' The find handler is run as though clicked, and its outcome is read
                            ' back through bCodeSuccess.
                            Call cmdFind_Click(mnuAudit, Nothing)

                            If bCodeSuccess = False Then
                                ' sMsg starts as Nothing, which concatenation treats as empty;
                                ' each failure becomes an HTML line break plus model, type, height
                                ' and length, but not version.
                                sMsg += "<br>"
                                sMsg += cmbModel.Text
                                sMsg += " " & "T" & cmbType.Text
                                sMsg += " " & "H" & cmbHeight.Text
                                sMsg += " " & "L" & cmbLength.Text
                                iErrors += 1
                            End If
                        Next
                    Next
                Next
            Next
        Next

        ' The summary with the error count is put in front of the collected failure lines.
        sMsg = "Аудит завершен. Обнаружено ошибок: " & iErrors.ToString & sMsg
        Call Show_HTML(sMsg)

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' sText is inserted raw, so it may carry markup such as the &lt;br&gt; lines from the audit.
    ''' Each call replaces the whole page, and the title comes from the form caption.
    ''' </summary>
    Private Sub Show_HTML(ByVal sText As String)
        Dim sHTML As String

        ' --- Формируем текст ---
        sHTML = "<HTML><head>" & _
                "<meta " & _
                "http-equiv=""Content-Type"" content=""text/html; charset=utf-8""/>" & _
                "<title>" & Me.Text & "</title></head><body>"

        sHTML += "<center><font face='Verdana' size='2'><b>"
        sHTML += sText
        sHTML += "</b></font></center></body></html>"

        webMain.DocumentText = sHTML
        webMain.Focus()

    End Sub

    Private Sub webMain_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles webMain.PreviewKeyDown
        Dim oSelection As Object

        ' Modifiers must equal Control exactly, so Ctrl+Shift+C is not handled.
        If e.KeyValue = Keys.C AndAlso e.Modifiers = Keys.Control Then

            Try
                ' The late-bound DOM selection gives the selected text. Clipboard.SetText throws
                ' on an empty string, so an empty selection also ends in the catch below.
                oSelection = _
                    webMain.Document.ActiveElement.Document.DomDocument.selection.createRange().text

                Clipboard.SetText(oSelection)
            Catch ex As Exception
                ' Выделено не текстовое содержимое

            End Try

        End If

    End Sub

    Private Sub mnuInfoSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInfoSave.Click
        Dim sTxt As String = webMain.DocumentText

        ' Same guard as printing: an empty page or the NO_INFO message is not saved.
        If sTxt = Nothing Or sTxt.Contains(NO_INFO) Then
            Show_HTML(NO_INFO)
            Exit Sub
        End If

        Dim sdCurr As New SaveFileDialog
        With sdCurr
            .Filter = "HTML-документ|*.htm"
            .Title = "Сохранение информации в файл..."
            .FileName = Application.ProductName
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
        End With

        If sdCurr.FileName = "" Then Exit Sub

        Try
            ' WriteAllText without an encoding writes UTF-8, matching the charset declared by
            ' Show_HTML pages.
            System.IO.File.WriteAllText(sdCurr.FileName, sTxt)
            Application.DoEvents()
        Catch ex As Exception
            sTxt = "При сохранении произошла ошибка: " & ex.Message
            ' Errors replace the page content, so after a failure the original text is no longer
            ' shown.
            Show_HTML(sTxt) : Exit Sub
        End Try


        Try
            If MsgBox("Файл успешно сохранен! Открыть файл в браузере?", vbQuestion + vbYesNo) = vbYes Then
                ' Opens the saved file with whatever handler the system has for .htm.
                Process.Start(sdCurr.FileName)
            End If
        Catch ex As Exception
            sTxt = "При открытии файла произошла ошибка: " & ex.Message
            Show_HTML(sTxt) : Exit Sub
        End Try

    End Sub

    Private Sub cmbColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColor.SelectedIndexChanged, cmbGrilleColor.SelectedIndexChanged, cmbFrameColor.SelectedIndexChanged
        Dim sColor As String

        Try
            ' The "RAL..." entry opens frmRAL, and the chosen code is read back from its Tag. It
            ' is added to the sender's list and selected, which may run this handler again; that
            ' run does nothing because the text is no longer "RAL...". Cancelling returns the box
            ' to its first item, and any error is ignored.
            If sender.Text = "RAL..." Then
                If frmRAL.ShowDialog() = DialogResult.OK Then
                    sColor = frmRAL.Tag
                    sender.Items.Add(sColor)
                    sender.Text = sColor
                Else
                    sender.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region


End Class
