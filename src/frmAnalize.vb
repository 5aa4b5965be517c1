''' <summary>
''' Searches Lotus product cards, checks codes and prices with the Rendario analyser, and saves or
''' exports the results.
''' </summary>
Public Class frmAnalize
    ' Form for analize Lotus database

#Region "Variables"
    Private uLF() As modDBs.LotusFields = Nothing
    ''' <summary>
    ''' Holds the analyser's output for the most recent code worked on. Analize, Remove_True and
    ''' Update_Info all write it. Fill-fields reads it, so that command copies whatever the last
    ''' analysis produced. Do_Search sets it to Nothing and the error branches of Analize set it to
    ''' an empty description; both make fill-fields do nothing.
    ''' </summary>
    Private uDescOut As csRendario.OUT_PRODUCT_DESC = Nothing
    ''' <summary>
    ''' Result table bound to the grid. Do_Search replaces it with each search and Remove_True swaps
    ''' in a copy. Row deletions stay pending in it until AcceptChanges is called, and that is what
    ''' lets the reject menu bring rows back.
    ''' </summary>
    Private uTable As DataTable = Nothing
    ''' <summary>
    ''' Upper-cased text of the last search. Update_Info re-runs it after saving so that the grid
    ''' shows the saved values.
    ''' </summary>
    Private sOriginalQuery As String
#End Region

#Region "Internal procedures"
    ''' <summary>
    ''' Stamps the message with the current time. The DoEvents call lets the label repaint inside
    ''' long loops, but it also pumps other input. Callers therefore disable the controls with
    ''' Lock_Controls before they start work.
    ''' </summary>
    Private Sub Print_Status(ByRef sMessage As String)
        ' Печать сообщения в строке состояния

        lblStatus.Text = CStr(DateTime.Now) & ": " & sMessage
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Runs a search and rebinds the grid. Passing Nothing makes it read the search box itself.
    ''' Passing a query re-runs a stored search, as Update_Info does after saving.
    ''' </summary>
    Private Sub Do_Search(ByVal sQuery As String)
        ' Процедура поиска в базе Lotus

        Dim bDone As Boolean

        ' Controls stay disabled for the whole search because Print_Status pumps messages while it
        ' runs.
        Me.Lock_Controls(True)

        ' Clears the previous analysis so that fill-fields cannot copy values from a row that came
        ' from an earlier search.
        Me.uDescOut = Nothing

        Me.pgbTime.Value = 0
        Me.pgbTime.Visible = True

        Me.Print_Status("Поиск в Lotus...")

        ' Здесь также производится само-подстановка последнего успешного запроса

        If sQuery = Nothing Then
            ' Both branches upper-case the query. For example, typing "abc" stores and searches
            ' "ABC", so a later automatic re-run repeats exactly the same query.
            Me.sOriginalQuery = Me.txtSearch.Text
            Me.sOriginalQuery = Me.sOriginalQuery.ToUpper
        Else
            Me.sOriginalQuery = sQuery.ToUpper
        End If

        ' The returned flag is not checked. Success is judged below only by whether Me.uTable is
        ' Nothing after the call. The combo index is passed as the search mode, so the order of
        ' items added in frmAnalize_Load must match what FindAny_Lotus_Table expects.
        bDone = FindAny_Lotus_Table(Me.sOriginalQuery, Me.cmbSearchMethod.SelectedIndex, Nothing, Me.uTable)

        Me.Print_Status("Формирование таблицы...")
        ' When nothing was found, a one-column table is built whose header text is the message. It
        ' has no rows, so the status line below reports 0 documents.
        If IsNothing(Me.uTable) Then  ' Если таблица не сформировалась, то сразу выходим
            Me.uTable = New System.Data.DataTable
            Me.uTable.Columns.Add("Искомый запрос '" & Me.txtSearch.Text & "' не найден в базе Lotus!")
            Me.dgrLotus.DataSource = Me.uTable
            Me.dgrLotus.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Else
            ' AcceptChanges marks every loaded row as unchanged. Later deletions in Remove_True
            ' then become pending states that the reject menu can undo, rather than removals of
            ' newly added rows.
            Me.dgrLotus.DataSource = Me.uTable
            Me.uTable.AcceptChanges()

            ' Меняем ширину, раскладку и т.д.

            Me.dgrLotus.Columns(0).Visible = True
            ' The layout below addresses columns by position 0 to 19. It therefore depends on the
            ' search always returning at least twenty columns in the same order; a shorter table
            ' would throw here.
            Me.dgrLotus.Columns(1).Visible = True
            Me.dgrLotus.Columns(2).Visible = False
            Me.dgrLotus.Columns(3).Visible = True
            Me.dgrLotus.Columns(4).Visible = True
            Me.dgrLotus.Columns(5).Visible = False
            Me.dgrLotus.Columns(6).Visible = False
            Me.dgrLotus.Columns(7).Visible = True
            Me.dgrLotus.Columns(8).Visible = False
            Me.dgrLotus.Columns(9).Visible = False
            Me.dgrLotus.Columns(10).Visible = False
            Me.dgrLotus.Columns(11).Visible = False
            Me.dgrLotus.Columns(12).Visible = False
            Me.dgrLotus.Columns(13).Visible = False
            Me.dgrLotus.Columns(14).Visible = False
            Me.dgrLotus.Columns(15).Visible = False
            Me.dgrLotus.Columns(16).Visible = False
            Me.dgrLotus.Columns(17).Visible = False
            Me.dgrLotus.Columns(18).Visible = False
            Me.dgrLotus.Columns(19).Visible = False

            ' Only columns 0, 1, 3, 4 and 7 remain visible. They are centred, and all except
            ' column 3 size to their content; column 3 gets a fixed width of 400.
            Me.dgrLotus.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Me.dgrLotus.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            Me.dgrLotus.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(3).Width = 400
            Me.dgrLotus.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.dgrLotus.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Me.dgrLotus.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.dgrLotus.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        End If
        ' Row count of the bound table. In the not-found case this is the empty message table, so
        ' the count is 0.
        Me.Print_Status("Поиск завершен! Найдено документов: " & Me.uTable.Rows.Count)

        ' The progress bar is only shown and hidden here. Its Maximum is left at whatever an
        ' earlier analysis set.
        Me.pgbTime.Visible = False

        Me.Lock_Controls(False)

    End Sub
    ''' <summary>
    ''' Marks for deletion the result rows whose stored code is confirmed by the analyser. With iHow
    ''' = 0 the price must also match; any other value checks the code alone. Rows that fail
    ''' analysis, or that the analyser gives a different code for, stay in the grid for manual
    ''' review.
    ''' </summary>
    Private Sub Remove_True(ByVal iHow As Integer)
        ' Процедура удаления правильных автоматически строк из результатов поиска
        ' Either iHow = 0 (remove items w/ correct codes and prices), 1 (codes only)
        ' Неправильные строки или строки с неправильным кодом - оставляются

        Dim bDone As Boolean
        Dim uAnalizer As Object
        Dim uInput As csRendario.IN_PRODUCT_DESC
        Dim uAnalizedTable As System.Data.DataTable
        Dim iQuantity As Integer
        Dim iCounter As Integer
        Dim uRow As System.Data.DataRow
        Dim ex As Exception

        ' With no table, iQuantity stays 0 and the guard below exits before anything is locked.
        If Not Me.uTable Is Nothing Then iQuantity = Me.uTable.Rows().Count

        If iQuantity < 1 Then
            Me.Print_Status("Нет данных для анализа...")
            Exit Sub
        End If

        Me.Lock_Controls(True)

        ' Maximum equals the row count and the loop sets Value to iCounter + 1 after each row, so
        ' the bar ends exactly full.
        Me.pgbTime.Maximum = iQuantity
        Me.pgbTime.Value = 0
        Me.pgbTime.Visible = True

        Me.Print_Status("Анализ данных...")
        ' The loop works on a copy. Because the rows were accepted by Do_Search, Delete only marks
        ' a row as deleted and leaves it in the Rows collection. Indexes 0 to iQuantity - 1
        ' therefore stay valid throughout the loop.
        uAnalizedTable = Me.uTable.Copy

        Try
            Do While iCounter < iQuantity

                uRow = uAnalizedTable.Rows(iCounter)

                ' Code cell of the current row. This value is both the analyser's input and the
                ' value compared against its output.
                Dim sCodeToAnalize As String = uRow(TC.Code).ToString

                uInput = Nothing
                uAnalizer = Nothing

                ' Analize_Code is expected to fill uInput with the parsed parameters and uAnalizer
                ' with an analyser object. Both are reset just above so that values from the
                ' previous row cannot leak into this one.
                bDone = Analize_Code(sCodeToAnalize, uInput, uAnalizer)

                If bDone = True Then

                    ' uAnalizer is declared as Object, so these calls are resolved late, at run
                    ' time. Connection, colour and feet colour must each be possible before
                    ' Calculate_All is tried; a row failing any check is simply kept.
                    uAnalizer.Initialize

                    If uAnalizer.Is_Connection_Possible(uInput.sConnection) = True Then

                        If uAnalizer.Is_Color_Possible(uInput.sColor) = True Then

                            If uAnalizer.Is_Feet_Color_Possible(uInput.sFeetColor) = True Then

                                ' Calculate_All writes its result into the shared uDescOut field.
                                ' After the loop, that field therefore holds the last row's result
                                ' until Analize below replaces it.
                                bDone = uAnalizer.Calculate_All(uInput, Me.uDescOut)

                                ' Здесь производим проверку
                                ' Если попали в Mode 0 (проверка по коду и цене) и коды, и цены совпадают - удаляем строку

                                If bDone Then
                                    ' Mode 0 needs both checks to pass. For example, a row with
                                    ' code matching and price "1250" is marked only if the
                                    ' analyser's dPrice also compares equal to 1250 after VB's
                                    ' implicit conversion between the string and the number.
                                    If iHow = 0 Then
                                        If sCodeToAnalize = Me.uDescOut.sCode Then
                                            If uRow(TC.Price).ToString = Me.uDescOut.dPrice Then
                                                uRow.Delete()
                                            End If
                                        End If
                                    Else
                                        ' Mode 1, проверяем только по коду
                                        If sCodeToAnalize = Me.uDescOut.sCode Then uRow.Delete()
                                    End If
                                End If

                            End If
                        End If
                    End If
                End If

                ' The counter advances whether or not the row was analysed, so every row is
                ' visited once.
                iCounter = iCounter + 1
                Me.pgbTime.Value = iCounter
                Me.pgbTime.ProgressBar.Update()
                Application.DoEvents()

            Loop
        Catch ex
            ' An exception ends the loop early. Rows already marked stay marked, because the copy
            ' is still assigned to the grid below.
            Me.txtAnalize.Text = ex.Message
        End Try

        ' Здесь удаляем выделенные строки, связываем таблицу с источником данных и выводим сообщение
        Me.uTable = uAnalizedTable.Copy
        ' Assigning a copy keeps the deleted row states. The grid's default view hides deleted
        ' rows, and mnuAnalizeReject can restore them with RejectChanges. For example, 5 rows with
        ' 2 confirmed leave 3 visible.
        Me.dgrLotus.DataSource = Me.uTable

        iQuantity = Me.dgrLotus.Rows.Count
        ' The status reports the visible grid rows, not the table's row count, because the table
        ' still contains the rows marked deleted.
        Me.Print_Status("Анализ завершен! Найдено документов: " & iQuantity)

        ' Заносим информацию по первой записи
        Me.Change_Fields(0)

        ' Делаем анализ по информации в первой строке
        Me.Analize()

        Me.pgbTime.Visible = False
        Me.Lock_Controls(False)

        Exit Sub

    End Sub
    ''' <summary>
    ''' Saves corrected cards for every grid row whose code the analyser confirms. Group, discount
    ''' group, price, weight and a rebuilt name come from the analyser; the remaining fields are
    ''' copied from the row. Rows with unconfirmed codes are skipped. When at least one card is
    ''' saved, the original search is re-run.
    ''' </summary>
    Private Sub Update_Info()
        ' Функция, которая производит автоматическую корректировку и сохранение записей
        ' Только для правильных кодов

        Dim bDone As Boolean
        Dim uAnalizer As Object
        Dim uInput As csRendario.IN_PRODUCT_DESC
        Dim iQuantity As Integer
        Dim i As Integer
        Dim iCorrectedQuantity As Integer
        Dim uRow As DataRow
        Dim sName As String
        Dim ex As Exception
        Dim sMessage As String

        ' Производим ряд проверок

        Try

            ' RowCount is turned into the index of the last row, so the For loop below runs 0 to
            ' RowCount - 1 inclusive.
            iQuantity = Me.dgrLotus.RowCount
            If iQuantity < 1 Then
                Me.Print_Status("Нет данных для анализа...")
                Exit Sub
            Else
                iQuantity = iQuantity - 1
            End If

            Me.Print_Status("Анализ данных...")
            ' Committing first physically removes any rows that Remove_True marked as deleted.
            ' Table indexes then line up with the visible grid rows that the loop walks. This also
            ' means the reject menu can no longer restore those rows.
            Me.uTable.AcceptChanges()

            ' Происходит анализ данных
            Me.Lock_Controls(True)
            Me.pgbTime.Value = 0
            Me.pgbTime.Visible = True
            Me.pgbTime.Maximum = iQuantity
            ' Cards to save. The array grows by one element for each confirmed row.
            Dim uLFC() As modDBs.LotusFields = Nothing

            For i = 0 To iQuantity

                uInput = Nothing
                uAnalizer = Nothing

                uRow = Me.uTable.Rows(i)
                ' Same parse-and-check chain as in Remove_True. A card is only built when all
                ' three possibility checks and Calculate_All succeed.
                bDone = Analize_Code(uRow(TC.Code).ToString, uInput, uAnalizer)

                If bDone = True Then

                    uAnalizer.Initialize

                    If uAnalizer.Is_Connection_Possible(uInput.sConnection) = True Then

                        If uAnalizer.Is_Color_Possible(uInput.sColor) = True Then

                            If uAnalizer.Is_Feet_Color_Possible(uInput.sFeetColor) = True Then

                                bDone = uAnalizer.Calculate_All(uInput, Me.uDescOut)

                                ' Здесь происходит сохранение
                                If (bDone = True) Then

                                    ' Only rows whose stored code already equals the analyser's
                                    ' code are corrected. A row with a wrong code is left for
                                    ' manual editing.
                                    If uRow(TC.Code).ToString = Me.uDescOut.sCode Then


                                        ' Suffix rules for the name match those in Analize and
                                        ' must be kept in step with them. For example, a frame
                                        ' name with frame "X", length 1000 and type "2" becomes "…
                                        ' X L1000 W2". A grille gets ".8" after the length, as in
                                        ' "L1000.8".
                                        sName = Me.uDescOut.sName

                                        If sName.Contains("Рамка Rendario") Or sName.Contains("Z-образная рамка Rendario") Then
                                            sName = sName & " " & uInput.sFrame
                                            sName = sName & " L" & CStr(uInput.iLength)
                                            sName = sName & " W" & uInput.sType
                                        ElseIf sName.Contains("Решетка Rendario") Then
                                            sName = sName & " " & uInput.sGrille
                                            sName = sName & " L" & CStr(uInput.iLength) & ".8"
                                            If Not uInput.sType = Nothing Then sName = sName & " W" & uInput.sType
                                        ElseIf sName.Contains("Комплект из рамки и решетки") Or sName.Contains("Комплект из Z-образной рамки и решетки") Then
                                            sName = sName & " L" & CStr(uInput.iLength)
                                            sName = sName & " W" & uInput.sType
                                        Else

                                            ' Default case: height and length are added only when
                                            ' positive, and the type only when it is numeric. For
                                            ' example, height 300, length 1000 and type "2" give "
                                            ' H300 L1000 T2", while a type of "A" adds nothing.
                                            If uInput.iHeight > 0 Then sName = sName & " H" & CStr(uInput.iHeight)
                                            If uInput.iLength > 0 Then sName = sName & " L" & CStr(uInput.iLength)
                                            If Not uInput.sType = Nothing Then
                                                If IsNumeric(uInput.sType) Then sName = sName & " T" & uInput.sType
                                            End If
                                        End If

                                        ' ReDim Preserve with index iCorrectedQuantity grows the
                                        ' array to exactly iCorrectedQuantity + 1 elements. The
                                        ' first pass creates it from Nothing.
                                        ReDim Preserve uLFC(iCorrectedQuantity)

                                        With uLFC(iCorrectedQuantity)

                                            .sGroup = Me.uDescOut.sGroup
                                            .sCode = Me.uDescOut.sCode
                                            .sName = sName
                                            .sDiscount = Me.uDescOut.sDiscount
                                            ' The manufacturer code is set to the analyser's code,
                                            ' not copied from the row.
                                            .sManCode = Me.uDescOut.sCode
                                            .dPrice = Me.uDescOut.dPrice
                                            .dWeight = Me.uDescOut.dWeight
                                            .sOldCode = uRow(TC.OldCode).ToString
                                            .sProducer = uRow(TC.Producer).ToString
                                            .sSupplier = uRow(TC.Supplier).ToString
                                            .sMesure = uRow(TC.Mesure).ToString
                                            ' Val reads the leading number of the cell text and
                                            ' yields 0 for an empty or non-numeric cell, so CInt
                                            ' never sees text here.
                                            .iCountInBox = CInt(Val(uRow(TC.CountInBox).ToString))
                                            .iDiscount = 0
                                            .iMinQuantity = CInt(Val(uRow(TC.MinQuantity).ToString))
                                            .sComments = "Added by JHL (expert mode, Lotus window, AU) v. " & Application.ProductVersion
                                            .sDocID = uRow(TC.DocID).ToString
                                            ' A non-empty analyser warning sets the warning flag
                                            ' to 1; otherwise it is 0.
                                            If Not Me.uDescOut.sWarning = Nothing Then .iWarning = 1 Else .iWarning = 0

                                        End With

                                        iCorrectedQuantity = iCorrectedQuantity + 1

                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                Me.pgbTime.Value = i
                Me.pgbTime.ProgressBar.Update()
                Application.DoEvents()

            Next i

            ' Nothing is saved and no re-search is run when no row was confirmed. The status then
            ' reports 0 changes.
            If iCorrectedQuantity > 0 Then
                Me.Print_Status("Сохранение данных...")

                sMessage = Nothing
                bDone = Save_Cards(uLFC, sMessage)
                ' On a failed save, the method unlocks and exits without refreshing, so the grid
                ' still shows the pre-save values.
                If bDone = False Then
                    Me.Print_Status("Ошибка при сохранении карточек! Данные не сохранены...")
                    Me.pgbTime.Visible = bDone
                    Me.Lock_Controls(False)
                    Exit Sub
                End If

                Me.Print_Status("Обновление первоначального запроса")
                ' Refreshes the grid from the database with the stored query. Do_Search also
                ' unlocks the controls and clears uDescOut.
                Call Do_Search(Me.sOriginalQuery)
            End If

            Me.pgbTime.Visible = False
            Me.Lock_Controls(False)

            Me.Print_Status("Автоматическое обновление полей завершено! Изменено документов: " & iCorrectedQuantity)

        Catch ex
            ' Any exception inside the loop or the save is shown in the analysis box, and the form
            ' is unlocked.
            Me.txtAnalize.Text = ex.Message
            Me.pgbTime.Visible = False
            Me.Lock_Controls(False)
        End Try

    End Sub
#End Region

#Region "Button presses"

    ''' <summary>
    ''' Enforces a three-character minimum. Passing Nothing makes Do_Search take the query from the
    ''' search box.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click

        Dim sQuery As String = Me.txtSearch.Text

        If sQuery.Length < 3 Then
            Me.Print_Status("Внимание! Строка поиска должна содержать не менее 3-х символов!")
        Else
            Me.Do_Search(Nothing)
        End If

    End Sub

#End Region

#Region "Key presses"

    ''' <summary>
    ''' Enter runs the search. Ctrl+Alt+Shift+U sets the global expert flag and re-runs the load
    ''' handler to enable the editing controls. That handler also refills the search-mode list and
    ''' resets it to the first mode.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown

        ' Если нажата клавиша Enter - производим поиск
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            Call cmdFind_Click(Nothing, Nothing)
            Exit Sub
        Else

            ' Включаем экспертный режим, если введена определенная последовательность клавиш:
            ' CTRL + Alt + Shift + U
            If e.Alt = True Then
                If e.Control = True Then
                    If e.Shift = True Then
                        If e.KeyCode = Keys.U Then
                            Me.txtAnalize.Text = "Экспертные опции включены!"
                            bAllowExpertFeatures = True
                            Call Me.frmAnalize_Load(Nothing, Nothing)
                        End If
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Colours the manufacturer code: red when it contains Cyrillic letters, otherwise blue when it
    ''' contains a space, otherwise black. The red check wins when both apply.
    ''' </summary>
    Private Sub txtManCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtManCode.TextChanged

        Dim sLetter As String

        sLetter = Me.txtManCode.Text

        If sLetter.Length > 0 Then

            ' Если код на кириллице - выделяем красным
            If System.Text.RegularExpressions.Regex.IsMatch(sLetter, "[А-Яа-я]") Then
                Me.txtManCode.ForeColor = Color.Red
            ElseIf sLetter.Contains(" ") Then
                Me.txtManCode.ForeColor = Color.Blue
            Else
                Me.txtManCode.ForeColor = Color.Black
            End If

        Else
            Me.txtManCode.ForeColor = Color.Black
        End If


    End Sub
    ''' <summary>
    ''' Same colouring as the manufacturer code. After colouring it re-analyses the code on every
    ''' change; Analize itself ignores codes shorter than seven characters.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged

        Dim sLetter As String

        sLetter = Me.txtCode.Text

        If sLetter.Length > 0 Then

            ' Если код на кириллице - выделяем красным
            If System.Text.RegularExpressions.Regex.IsMatch(sLetter, "[А-Яа-я]") Then
                Me.txtCode.ForeColor = Color.Red
            ElseIf sLetter.Contains(" ") Then
                Me.txtCode.ForeColor = Color.Blue
            Else
                Me.txtCode.ForeColor = Color.Black
            End If

        Else
            Me.txtCode.ForeColor = Color.Black
        End If

        ' Теперь анализируем введенные числа
        ' Проверка стоит на длину строки
        Try
            ' Analysis errors are caught so that typing in the box cannot raise an unhandled
            ' exception.
            Me.Analize()
        Catch ex As Exception
            Me.Print_Status("Ошибка! " & ex.Message)
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Validates the edit fields and saves them as one card. The card's DocID comes from the text
    ''' box's Tag, which Change_Fields sets from the selected row. On success it reloads that card
    ''' and writes it back into the current grid row.
    ''' </summary>
    Private Sub cmdSaveToLotus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        ' Процедура сохранения данных в базу Lotus

        Dim bDone As Boolean
        Dim sMessage As String
        Dim ex As Exception

        ' Local array that hides the uLF field of the same name. Only this local is filled and
        ' saved.
        Dim uLF() As modDBs.LotusFields

        ' Производим ряд проверок на текстовые поля
        If Me.txtCode.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If

        If Me.txtManCode.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If


        If Me.txtName.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If
        If Me.txtGroup.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If
        If Me.txtDiscount.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If
        If Me.txtProducer.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If
        If Me.txtSupplier.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If
        If Me.txtMesure.Text = Nothing Then
            Me.Print_Status("Внимание! Недопустимые значения текстовых полей!")
            Exit Sub
        End If


        ' Потом обнуляем все поля и проверяем их закономерности
        If IsNumeric(Me.txtPrice.Text) = False Or IsNumeric(Me.txtWeight.Text) = False Or _
            IsNumeric(Me.txtCountInBox.Text) = False Then
            Me.Print_Status("Внимание! Недопустимые значения числовых полей!")
            Exit Sub
        End If

        ' IsNumeric has already passed, so CDbl cannot fail here. Only negative values are
        ' rejected, and zero is allowed.
        If CDbl(Me.txtPrice.Text) < 0 Then
            Me.Print_Status("Внимание! Недопустимые значения числовых полей!")
            Exit Sub
        End If
        If CDbl(Me.txtWeight.Text) < 0 Then
            Me.Print_Status("Внимание! Недопустимые значения числовых полей!")
            Exit Sub
        End If
        If CDbl(Me.txtCountInBox.Text) < 0 Then
            Me.Print_Status("Внимание! Недопустимые значения числовых полей!")
            Exit Sub
        End If

        Me.Print_Status("Сохранение...")

        ' Известно, что все поля корректны, поэтому заполняем записываемый массив
        ReDim uLF(0)
        With uLF(0)
            .sGroup = Me.txtGroup.Text
            .sCode = Me.txtCode.Text
            .sName = Me.txtName.Text
            .sDiscount = Me.txtDiscount.Text
            .sManCode = Me.txtManCode.Text
            .dPrice = CDbl(Me.txtPrice.Text)
            .dWeight = CDbl(Me.txtWeight.Text)
            .sOldCode = Me.txtOldCode.Text
            .sProducer = Me.txtProducer.Text
            .sSupplier = Me.txtSupplier.Text
            .sMesure = Me.txtMesure.Text
            ' CInt rounds fractional input using banker's rounding. For example, "2.5" is saved as
            ' 2 and "3.5" as 4.
            .iCountInBox = CInt(Me.txtCountInBox.Text)
            .iDiscount = 0
            .iMinQuantity = 0
            .sComments = "Added by JHL (expert mode, Lotus window) v. " & Application.ProductVersion
            .sDocID = Me.txtCode.Tag

            ' The warning flag is set only when the box is checked. Otherwise it keeps its default
            ' of 0 from the ReDim.
            If Me.cbxWarning.Checked = True Then
                .iWarning = 1
            End If

        End With

        Try
            sMessage = Nothing
            bDone = Save_Cards(uLF, sMessage)

            If bDone = True Then
                ' Если сохранение прошло нормально, обновляем только что введенный код
                Me.Print_Status("Поиск и обновление представления по текущему запросу...")

                Dim sQuery As String = uLF(0).sCode
                Dim sDocID As String = uLF(0).sDocID
                Dim uTable As System.Data.DataTable = Nothing

                Dim iCounter As Integer
                Dim uRow As System.Windows.Forms.DataGridViewRow

                ' Reloads the just-saved card by code and DocID, so the grid shows what the
                ' database now holds.
                bDone = FindAny_Lotus_Table(sQuery, modLotus.LST.CodeOrName, sDocID, uTable)
                If bDone Then
                    uRow = Me.dgrLotus.CurrentRow
                    ' With no current row (before a search, or after an empty one) there is no
                    ' grid row to refresh.
                    If Not uRow Is Nothing Then
                        For iCounter = 0 To uRow.Cells.Count - 1
                            ' Cells are copied by position, so this relies on the reloaded table
                            ' having the same column order as the grid. A failed reload leaves the
                            ' status at the searching message and does not update the row.
                            uRow.Cells(iCounter).Value = uTable.Rows(0)(iCounter)
                        Next iCounter
                        ' Accepting makes the written values the row's original state. This also
                        ' commits any pending Remove_True deletions, which the reject menu then
                        ' cannot restore.
                        Me.uTable.AcceptChanges()
                    End If

                    ' Обновляем статус
                    Me.Analize()

                    Me.Print_Status("Сохранение успешно!")
                End If
            Else
                Me.Print_Status("Внимание! Данные не сохранены!")
                Me.txtAnalize.Text = sMessage
            End If

        Catch ex
            Me.Print_Status("Внимание! Данные не сохранены!")
            Me.txtAnalize.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Enables every editing control only in expert mode. The search-mode list order defines the
    ''' index that Do_Search passes as the search method: 0 for code or name, through to 6 for the
    ''' discount group.
    ''' </summary>
    Private Sub frmAnalize_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.gbxFields.Enabled = bAllowExpertFeatures
        Me.mnuMain.Enabled = bAllowExpertFeatures
        Me.mnuAnalizeRemoveTrue.Enabled = bAllowExpertFeatures
        Me.mnuFileSave.Enabled = bAllowExpertFeatures
        Me.mnuAnalizeFillFields.Enabled = bAllowExpertFeatures
        Me.mnuAnalizeRemoveTrueAndPrice.Enabled = bAllowExpertFeatures
        Me.mnuMain.Enabled = bAllowExpertFeatures
        Me.mnuAnalizeUpdateInfo.Enabled = bAllowExpertFeatures
        Me.mnuAnalizeReject.Enabled = bAllowExpertFeatures

        Me.cmbSearchMethod.Items.Clear()
        Me.cmbSearchMethod.Items.Add("Код или имя")
        Me.cmbSearchMethod.Items.Add("Код")
        Me.cmbSearchMethod.Items.Add("Имя")
        Me.cmbSearchMethod.Items.Add("Производитель")
        Me.cmbSearchMethod.Items.Add("Поставщик")
        Me.cmbSearchMethod.Items.Add("Товарная группа")
        Me.cmbSearchMethod.Items.Add("Группа скидки")
        Me.cmbSearchMethod.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Fills the edit fields from the entered row. A Nothing argument falls back to row 0.
    ''' </summary>
    Private Sub dgrLotus_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrLotus.RowEnter

        ' Процедура, которая определяет, вошли ли мы в новую строку
        ' Если да, то заполняем поля и анализируем код, также сохраняем DocID

        Dim iRow As Integer

        If Not IsNothing(e) Then
            iRow = e.RowIndex
        Else
            iRow = 0
        End If
        Change_Fields(iRow)

    End Sub
    ''' <summary>
    ''' Parses the code in txtCode with the analyser and writes a report into txtAnalize. The report
    ''' covers the calculated name, whether the code and price match this form's fields, and the
    ''' parsed parameters. It turns the box light yellow on any mismatch or failure and leaves
    ''' uDescOut holding the result for fill-fields.
    ''' </summary>
    Private Sub Analize()
        ' Процедура анализа кода из строки txtCode.Text

        Dim bDone As Boolean
        Dim sTitle As String

        Dim uDescIn As csRendario.IN_PRODUCT_DESC
        Dim uAnalizer As Object

        Dim sCode As String = Me.txtCode.Text

        ' Считаем, что код верен, если длина составляет от 7 символов.
        If sCode.Length < 7 Then
            ' Codes under seven characters clear the report and leave uDescOut unchanged.
            Me.txtAnalize.Text = Nothing
            Exit Sub
        End If

        ' Ставим задник белый в строке с анализом

        Me.txtAnalize.BackColor = System.Drawing.Color.White

        ' A fresh output description is created before each analysis, so a failed Calculate_All
        ' cannot leave the previous code's values in it.
        uDescIn = New csRendario.IN_PRODUCT_DESC
        uAnalizer = Nothing

        Me.uDescOut = New csRendario.OUT_PRODUCT_DESC
        bDone = Analize_Code(sCode, uDescIn, uAnalizer)


        ' Здесь нужно проверить - вернула ли функция корректные значения. Если нет - значит, код написан
        ' неправильно и его надо исправлять.

        If bDone AndAlso Not IsNothing(uAnalizer) Then

            sCode = Nothing
            uAnalizer.Initialize

            ' Если выбраны невозможные цвет, тип подключения или цвет ног - выдаем сообщение, как таковое
            If uAnalizer.Is_Connection_Possible(uDescIn.sConnection) = True Then

                If uAnalizer.Is_Color_Possible(uDescIn.sColor) = True Then

                    If uAnalizer.Is_Feet_Color_Possible(uDescIn.sFeetColor) = True Then

                        sCode = "Анализ кода " & Me.txtCode.Text & " успешно завершен" & vbCrLf

                        ' The result flag is checked only after the name has been built, so the
                        ' name line is added to the report even before the calculation result is
                        ' known.
                        bDone = uAnalizer.Calculate_All(uDescIn, Me.uDescOut)

                        ' Здесь получаем наименование
                        sTitle = Me.uDescOut.sName

                        ' Suffix rules must stay identical to those in Update_Info, which builds
                        ' the name it saves the same way.
                        If sTitle.Contains("Рамка Rendario") Or sTitle.Contains("Z-образная рамка Rendario") Then
                            sTitle = sTitle & " " & uDescIn.sFrame
                            sTitle = sTitle & " L" & CStr(uDescIn.iLength)
                            sTitle = sTitle & " W" & uDescIn.sType
                        ElseIf sTitle.Contains("Решетка Rendario") Then
                            sTitle = sTitle & " " & uDescIn.sGrille
                            sTitle = sTitle & " L" & CStr(uDescIn.iLength) & ".8"
                            If Not uDescIn.sType = Nothing Then sTitle = sTitle & " W" & uDescIn.sType
                        ElseIf sTitle.Contains("Комплект из рамки и решетки") Or sTitle.Contains("Комплект из Z-образной рамки и решетки") Then
                            sTitle = sTitle & " L" & CStr(uDescIn.iLength)
                            sTitle = sTitle & " W" & uDescIn.sType
                        Else

                            If uDescIn.iHeight > 0 Then sTitle = sTitle & " H" & CStr(uDescIn.iHeight)
                            If uDescIn.iLength > 0 Then sTitle = sTitle & " L" & CStr(uDescIn.iLength)
                            If Not uDescIn.sType = Nothing Then
                                If IsNumeric(uDescIn.sType) Then sTitle = sTitle & " T" & uDescIn.sType
                            End If
                        End If

                        sCode = sCode & "Наименование: " & sTitle & vbCrLf


                        If bDone Then

                            ' Здесь сравниваем переводимый прибор с тем, что у нас ввели на входе

                            ' 1. Проверяем на код

                            sCode = sCode & "Код прибора: "

                            If Me.txtCode.Text = Me.uDescOut.sCode Then
                                sCode = sCode & "совпадает" & vbCrLf
                            Else
                                sCode = sCode & "отличается! " & "(" & Me.uDescOut.sCode & ")" & vbCrLf
                                Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow
                            End If

                            ' 2. Проверяем на цену

                            sCode = sCode & "Цена прибора: "

                            ' Price is compared as text against Double.ToString. For example,
                            ' "1250" matches a price of 1250, but "1250.00" is reported as
                            ' different.
                            If Me.txtPrice.Text = Me.uDescOut.dPrice.ToString Then
                                sCode = sCode & "совпадает" & vbCrLf
                            Else
                                sCode = sCode & "отличается! Сейчас <" & Me.txtPrice.Text & ">, а должна быть <" & _
                                    Me.uDescOut.dPrice.ToString & ">" & vbCrLf
                                Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow
                            End If


                            ' Height is always listed because the test includes zero. Each later
                            ' item is prefixed with a comma, so the list reads as one line.
                            If uDescIn.iHeight >= 0 Then sCode = sCode & "Высота: " & CType(uDescIn.iHeight, String)
                            If uDescIn.iLength > 0 Then sCode = sCode & ", длина: " & CType(uDescIn.iLength, String)
                            If Len(uDescIn.sType) > 0 Then sCode = sCode & ", тип: " & uDescIn.sType
                            If Len(uDescIn.sColor) > 0 Then sCode = sCode & ", цвет: " & uDescIn.sColor
                            If uDescIn.bNS Then sCode = sCode & ", теплообменник: проходной"
                            If Len(uDescIn.sFeet) > 0 Then sCode = sCode & ", тип ножек: " & uDescIn.sFeet
                            If Len(uDescIn.sFeetColor) > 0 Then sCode = sCode & ", цвет ножек: " & uDescIn.sFeetColor
                            If Len(uDescIn.sConnection) > 0 Then sCode = sCode & ", подключение: " & uDescIn.sConnection
                            If Len(uDescIn.sVersion) > 0 Then sCode = sCode & ", исполнение: " & uDescIn.sVersion


                            If Len(uDescIn.sFrame) > 0 Then sCode = sCode & ", рамка: " & uDescIn.sFrame
                            If Len(uDescIn.sFrameColor) > 0 Then sCode = sCode & ", цвет рамки: " & uDescIn.sFrameColor
                            If Len(uDescIn.sGrille) > 0 Then sCode = sCode & ", решетка: " & uDescIn.sGrille
                            If Len(uDescIn.sGrilleColor) > 0 Then sCode = sCode & ", цвет решетки: " & uDescIn.sGrilleColor
                            If Len(uDescIn.sCorner) > 0 Then sCode = sCode & ", угол: " & uDescIn.sCorner
                            If uDescIn.bDBE = True Then sCode = sCode & ", комплект DBE"

                        Else ' if bDone = False
                            ' Если выходим на этой фразе, значит - мы получили неверные параметры
                            ' Обнуляем значение uDescOut и выводим соответствующее сообщение

                            Me.uDescOut = New csRendario.OUT_PRODUCT_DESC
                            ' Every error branch resets uDescOut to an empty description. Its code
                            ' is then empty, so fill-fields will not copy anything.
                            sCode = "Анализ кода " & Me.txtCode.Text & " выявил ошибку: недопустимые параметры для расчета" & vbCrLf
                            sCode = sCode & "Наименование: " & uAnalizer.Info.sName
                            Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow

                        End If

                    Else


                        Me.uDescOut = New csRendario.OUT_PRODUCT_DESC
                        sCode = "Анализ кода " & Me.txtCode.Text & " выявил ошибку: недопустимый цвет ножек" & vbCrLf
                        sCode = sCode & "Наименование: " & uAnalizer.Info.sName
                        Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow

                    End If
                Else

                    Me.uDescOut = New csRendario.OUT_PRODUCT_DESC
                    sCode = "Анализ кода " & Me.txtCode.Text & " выявил ошибку: недопустимый цвет" & vbCrLf
                    sCode = sCode & "Наименование: " & uAnalizer.Info.sName
                    Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow

                End If
            Else


                Me.uDescOut = New csRendario.OUT_PRODUCT_DESC

                sCode = "Анализ кода " & Me.txtCode.Text & " выявил ошибку: недопустимый тип подключения" & vbCrLf
                sCode = sCode & "Наименование: " & uAnalizer.Info.sName
                Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow

            End If

        Else
            ' Reached when Analize_Code fails or returns no analyser. No name is shown in this
            ' case.
            Me.uDescOut = New csRendario.OUT_PRODUCT_DESC
            Me.txtAnalize.BackColor = System.Drawing.Color.LightYellow
            sCode = "Анализ кода " & Me.txtCode.Text & " не дал результатов..." & vbCrLf
            sCode = sCode & "Возможно указанный код имеет неправильный формат, недопустимые параметры или не относится к продукции Rendario"

        End If

        Me.txtAnalize.Refresh()
        Me.txtAnalize.Text = sCode

    End Sub


    ''' <summary>
    ''' Runs the removal with mode 0, which requires both the code and the price to match.
    ''' </summary>
    Private Sub mnuAnalizeRemoveTrue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAnalizeRemoveTrue.Click
        Call Remove_True(0)
    End Sub
    ''' <summary>
    ''' Runs the removal with mode 1, which checks the code only.
    ''' </summary>
    Private Sub mnuAnalizeRemoveTrueAndPrice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAnalizeRemoveTrueAndPrice.Click
        Call Remove_True(1)
    End Sub
    ''' <summary>
    ''' Copies the last analysis result into the edit fields. Only txtCode triggers re-analysis and
    ''' it is not touched here, so the copied values do not start a new analysis.
    ''' </summary>
    Private Sub mnuAnalizeFillFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAnalizeFillFields.Click
        ' Процедура, которая подставляет значения в поля из uDescOut

        Try

            If IsNothing(uDescOut) Then
                Exit Sub
            End If
            ' An empty code means the last analysis failed, so there is nothing to copy.
            If uDescOut.sCode = Nothing Then
                Exit Sub
            End If

            Me.txtPrice.Text = uDescOut.dPrice
            Me.txtWeight.Text = uDescOut.dWeight
            Me.txtName.Text = uDescOut.sName
            Me.txtGroup.Text = uDescOut.sGroup
            Me.txtDiscount.Text = uDescOut.sDiscount

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads grid row iRow into the edit fields, or clears them when the row does not exist, for
    ''' example row 0 after every row was removed. txtCode is assigned after the price, and its
    ''' TextChanged analysis therefore compares against this row's price.
    ''' </summary>
    Private Sub Change_Fields(ByRef iRow As Integer)
        ' Процедура, которая заполняет поля, а также производит анализ кода
        ' Вызывается из Remove_True и dgrLotus_RowEnter

        Try
            If Me.dgrLotus.RowCount > iRow Then

                Me.txtManCode.Text = Me.dgrLotus.Item(TC.ManCode, iRow).Value.ToString
                Me.txtOldCode.Text = Me.dgrLotus.Item(TC.OldCode, iRow).Value.ToString

                Me.txtPrice.Text = Me.dgrLotus.Item(TC.Price, iRow).Value.ToString
                Me.txtWeight.Text = Me.dgrLotus.Item(TC.Weight, iRow).Value.ToString
                Me.txtComment.Text = Me.dgrLotus.Item(TC.Comments, iRow).Value.ToString
                Me.txtMesure.Text = Me.dgrLotus.Item(TC.Mesure, iRow).Value.ToString
                Me.txtCountInBox.Text = Me.dgrLotus.Item(TC.CountInBox, iRow).Value.ToString

                Me.txtName.Text = Me.dgrLotus.Item(TC.Name, iRow).Value.ToString
                Me.txtGroup.Text = Me.dgrLotus.Item(TC.Group, iRow).Value.ToString
                Me.txtDiscount.Text = Me.dgrLotus.Item(TC.Discount, iRow).Value.ToString
                Me.txtProducer.Text = Me.dgrLotus.Item(TC.Producer, iRow).Value.ToString
                Me.txtSupplier.Text = Me.dgrLotus.Item(TC.Supplier, iRow).Value.ToString

                Me.txtModified.Text = Me.dgrLotus.Item(TC.Modified, iRow).Value.ToString & "; " & Me.dgrLotus.Item(TC.ModifiedBy, iRow).Value.ToString

                Me.txtCode.Text = Me.dgrLotus.Item(TC.Code, iRow).Value.ToString

                ' DocID is kept in the Tag and later becomes the saved card's DocID. Analize does
                ' not read it, so setting it after txtCode is harmless.
                Me.txtCode.Tag = Me.dgrLotus.Item(TC.DocID, iRow).Value.ToString
                ' The warning cell text must convert to Boolean, as "True", "False" or a number
                ' do. Any other text throws, and the message appears in the analysis box.
                Me.cbxWarning.Checked = CType(Me.dgrLotus.Item(TC.Warning, iRow).Value.ToString, Boolean)

            Else

                Me.txtManCode.Text = Nothing
                Me.txtOldCode.Text = Nothing

                Me.txtPrice.Text = Nothing
                Me.txtWeight.Text = Nothing
                Me.txtComment.Text = Nothing
                Me.txtMesure.Text = Nothing
                Me.txtCountInBox.Text = Nothing

                Me.txtName.Text = Nothing
                Me.txtGroup.Text = Nothing
                Me.txtDiscount.Text = Nothing
                Me.txtProducer.Text = Nothing
                Me.txtSupplier.Text = Nothing

                Me.txtModified.Text = Nothing

                Me.txtCode.Text = Nothing

                Me.txtCode.Tag = Nothing
                Me.cbxWarning.Checked = False

            End If

        Catch ex As Exception
            Me.txtAnalize.Text = ex.Message & vbCrLf & ex.Source
        End Try

    End Sub

    Private Sub mnuAnalizeUpdateInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAnalizeUpdateInfo.Click
        ' Самая главная функция - обновление и сохранение данных
        Call Update_Info()
    End Sub
    ''' <summary>
    ''' Writes the current result table, including hidden columns, to an XML file chosen by the
    ''' user. Cancelling the dialog leaves FileName empty, so nothing is written.
    ''' </summary>
    Private Sub mnuExportTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportTo.Click
        ' Функция, которая сохраняет результат выборки в файл

        Dim SaveFileDialog As System.Windows.Forms.SaveFileDialog
        Dim ex As Exception

        If Me.dgrLotus.Rows.Count < 1 Then
            Me.Print_Status("Данные для экспорта отсутствуют!")
            Exit Sub
        End If

        SaveFileDialog = New System.Windows.Forms.SaveFileDialog

        With SaveFileDialog
            .Filter = "XML-документ|*.xml"
            .Title = "Сохранение таблицы в файл..."
            .ShowDialog()

            If Not .FileName = "" Then

                Try

                    ' DataTable.WriteXml needs a table name, so one is assigned before writing.
                    Me.uTable.TableName = Application.ProductName
                    Me.uTable.WriteXml(.FileName, True)

                Catch ex
                    Me.Print_Status(ex.Message)
                    Exit Sub
                End Try

                Me.Print_Status("Файл '" & .FileName & "' успешно экспортирован!")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Disables or re-enables the search box, grid, find button and save menu. Long operations use
    ''' it so that message pumping in Print_Status cannot start a second operation.
    ''' </summary>
    Private Sub Lock_Controls(ByVal bLock As Boolean)
        Me.txtSearch.Enabled = Not bLock
        Me.dgrLotus.Enabled = Not bLock
        Me.cmdFind.Enabled = Not bLock
        Me.mnuFileSave.Enabled = Not bLock
    End Sub

    Private Sub mnuAnalizeReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAnalizeReject.Click
        ' Undoes pending changes since the last AcceptChanges, which brings back rows hidden by
        ' Remove_True.
        If Not Me.uTable Is Nothing Then Me.uTable.RejectChanges()
    End Sub

    ''' <summary>
    ''' Copies the grid, including hidden columns, into a new visible Excel workbook through
    ''' late-bound COM automation. Row 1 holds the headers and data starts at row 2; cells are
    ''' 1-based. For example, 3 grid rows fill sheet rows 1 to 4.
    ''' </summary>
    Private Sub mnuExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportExcel.Click

        Dim xlApplication As Object
        Dim xlWorkBook As Object
        Dim xlWorkSheet As Object
        Dim iCounter As Integer
        Dim jCounter As Integer
        Dim k As Integer
        Dim ex As Exception

        If Me.dgrLotus.Rows.Count < 1 Then
            Me.Print_Status("Данные для экспорта отсутствуют!")
            Exit Sub
        End If


        Try
            ' Failure to start Excel, or any cell write error, is caught below and shown in the
            ' status line.
            xlApplication = CreateObject("Excel.Application")
            xlApplication.Visible = True
            xlApplication.Workbooks.Add()
            iCounter = 1
            xlWorkBook = xlApplication.Workbooks.Item(iCounter)
            xlWorkSheet = xlWorkBook.Worksheets.Item(iCounter)

            jCounter = 1

            ' Сначала записываем заголовки
            For iCounter = 0 To Me.dgrLotus.Columns.Count - 1
                xlWorkSheet.Cells(jCounter, iCounter + 1).Value = Me.dgrLotus.Columns(iCounter).HeaderText
            Next iCounter

            jCounter = jCounter + 1

            ' Потом записываем все строки
            For iCounter = 0 To Me.dgrLotus.Rows.Count - 1
                For k = 0 To Me.dgrLotus.Columns.Count - 1
                    ' Cells are written one at a time, so large results are slow to export.
                    xlWorkSheet.Cells(jCounter, k + 1).Value = Me.dgrLotus.Item(k, iCounter).Value()
                Next
                jCounter = jCounter + 1
            Next iCounter

            ' Форматируем, конечно

            xlWorkSheet.Cells.Columns.AutoFit()

        Catch ex
            Me.Print_Status("При сохранении произошла ошибка: " & ex.Message)
        End Try

    End Sub

End Class
