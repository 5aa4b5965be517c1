''' <summary>
''' Looks up product records either by a text fragment or by a set of parameter filters, and shows
''' the result in dgrSearch, bound to the form-level uTable that the export menu later writes out.
''' Each search handler starts a fresh DataTable and passes it to modDBs. If the call fails, the
''' handler replaces the table with a one-column notice; if it succeeds, the handler formats five
''' columns. The placement, series and model combos cascade, each refilling the next from modDBs,
''' and each rule combo enables only the from/to boxes its rule needs. Double-clicking a row copies
''' its values into the edit fields that cmdSaveToLotus_Click validates and hands to
''' modLotus.Save_Cards, a group whose visibility depends on the shared flags bLotusOn and
''' bAllowExpertFeatures. The tab picture boxes swap images on hover and open other forms when
''' clicked.
''' </summary>
Public Class frmSearch
    ' Объявляем локальные переменные
    Private uTable As DataTable
    ''' <summary>
    ''' Each image pair holds the idle picture at index 0 and the hover picture at index 1;
    ''' frmSearch_Load fills both slots and the MouseEnter/MouseLeave handlers pick by that index.
    ''' </summary>
    Private imgTABLow(1) As Image
    Private imgTABDesign(1) As Image
    Private imgTABTop(1) As Image
    Private imgTABParts(1) As Image
    Private imgTABUnit(1) As Image
    Private imgTABClima(1) As Image

    ''' <summary>
    ''' Text search: the fragment must have at least 3 characters, so "ab" is refused with a message
    ''' while "ab1" goes on to modDBs.FindAnyAccessDBCode, which fills uTable.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim sSearch As String 'Строка поиска
        Dim bResult As Boolean

        sSearch = txtSearch.Text
        If sSearch.Length < 3 Then
            ' Если меньше трех символов - выходим из функции
            MsgBox("Строка поиска должна содержать не менее 3-х символов!", _
                   MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.pgbSearch.Visible = True ' Показываем progress bar

        ' Очищаем таблицу
        uTable = New DataTable

        ' Выполняем поиск
        bResult = modDBs.FindAnyAccessDBCode(sSearch, uTable)
        ' On a failed search, whatever the call put into uTable is dropped and a one-column notice
        ' table is bound instead, so the grid shows the message rather than partial rows.
        If bResult = False Then
            uTable = New DataTable

            ' uRows is just the Rows collection of the new table, used to add the single notice
            ' row.
            Dim uRows As DataRowCollection = uTable.Rows
            uTable.Columns.Add("Внимание!")
            uRows.Add(New Object() {"Запрос '" & sSearch & "' не найден в базе!"})
            ' Binding regenerates the grid columns from the table, so Columns(0) here is the
            ' notice column.
            dgrSearch.DataSource = uTable
            dgrSearch.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgrSearch.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The notice table has one row, so sorting is switched off for it.
            dgrSearch.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Else
            ' Связываем таблицу с элементами управления
            Try
                dgrSearch.DataSource = uTable

                ' Код
                dgrSearch.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgrSearch.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(0).HeaderText = "Код"

                ' Наименование
                dgrSearch.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(1).HeaderText = "Наименование"
                ' The name column gets a fixed width of 350 pixels rather than auto-sizing.
                dgrSearch.Columns(1).Width = 350

                ' Цена 
                dgrSearch.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(2).HeaderText = "Цена, €"

                ' Теплоотдача
                dgrSearch.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(3).SortMode = DataGridViewColumnSortMode.Automatic
                ' The header embeds the shared dDelta at search time, e.g. dDelta 50 gives "W
                ' (50)"; changing ∆T later does not touch this header until the next search.
                dgrSearch.Columns(3).HeaderText = "W (" & dDelta & ")"

                ' Вес (кг). Mono sizes a header-sized column when its mode is set, so the header
                ' text comes first.
                dgrSearch.Columns(4).HeaderText = "Вес, кг"
                dgrSearch.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic

            Catch ex As Exception
                ' If formatting fails partway, the grid keeps the columns already formatted, and
                ' execution still reaches the line that hides the progress bar.
                MsgBox(ex.Message)
            End Try
        End If

        Me.pgbSearch.Visible = False ' Прячем progress bar
    End Sub

    ''' <summary>
    ''' Enter runs the text search; with bLotusOn set, Ctrl+Shift+Alt+U turns on the expert group.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' При нажатии 'Enter' выполняет запуск как кнопки 'Find'
        If e.KeyCode = Keys.Enter Then
            ' cmdFind_Click never reads sender or e, so calling it with Nothing behaves exactly
            ' like a button click.
            Call cmdFind_Click(Nothing, Nothing)
        Else
            ' Если Lotus доступен. В противном случае - выходим.
            If bLotusOn = True Then
                ' Если нажаты клавиши Ctrl + Shift + Alt + U - открываем экспертную
                ' часть настроек.
                If e.Alt = True And e.Control = True And e.Shift = True Then
                    ' All three modifiers must be held together with U; any other combination
                    ' falls through without effect.
                    If e.KeyCode = Keys.U Then
                        MsgBox("Экспертные опции включены!", MsgBoxStyle.Information)
                        ' The shared flag outlives this form, so a later frmSearch_Load enables
                        ' gbxLotus directly.
                        bAllowExpertFeatures = True
                        Me.gbxLotus.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rounds the typed price to one decimal, rounding halves away from zero, then shows it with
    ''' two decimals, e.g. 12.25 becomes 12.3 and is displayed as "12.30".
    ''' </summary>
    Private Sub cmdRound10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRound10.Click
        Dim sString As String
        Dim dPrice As Double
        sString = txtPrice.Text
        ' IsNumeric and CDbl follow the current culture, which is why the error text names
        ' sSystemDivider as the expected decimal separator.
        If IsNumeric(sString) = True Then
            dPrice = CDbl(sString)
            ' Для начала скругляем
            dPrice = Math.Round(dPrice, 1, MidpointRounding.AwayFromZero)
            ' Теперь подставляем в текстовый бокс
            txtPrice.Text = Format(dPrice, "0.00")
        Else
            sString = "Указанное значение цены является неверным!" & vbNewLine
            sString = sString & "Возможно, цена содержит нечисловые данные или неправильный " & _
                      "разделитель разрядной части (в текущей системе " & sSystemDivider & ")"
            MsgBox(sString, MsgBoxStyle.Exclamation, "Внимание!")
        End If
    End Sub

    ''' <summary>
    ''' При загрузке формы вносим в комбобоксы необходимые значения
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Здесь инициализируем имеджи
        imgTABLow(0) = My.Resources.TAB_Low___00
        ' The order of the two slots matters: MouseEnter reads slot 1 and MouseLeave reads slot 0.
        imgTABLow(1) = My.Resources.TAB_Low___01
        imgTABDesign(0) = My.Resources.TAB_Design___00
        imgTABDesign(1) = My.Resources.TAB_Design___01
        imgTABTop(0) = My.Resources.TAB_Top___00
        imgTABTop(1) = My.Resources.TAB_Top___01
        imgTABParts(0) = My.Resources.TAB_Parts___00
        imgTABParts(1) = My.Resources.TAB_Parts___01
        imgTABUnit(0) = My.Resources.TAB_Unit___00
        imgTABUnit(1) = My.Resources.TAB_Unit___01
        imgTABClima(0) = My.Resources.TAB_Clima___00
        imgTABClima(1) = My.Resources.TAB_Clima___01

        ' sList is reused for every rule combo and then for the colour combo; sGList receives the
        ' list returned by modDBs.
        Dim bReturnValue As Boolean
        Dim sList() As String
        Dim sGList() As String

        ' Without bLotusOn the save group is hidden and the grid grows into its space, e.g. a
        ' 120-pixel group makes the grid 125 pixels taller; with it, the group is shown but
        ' enabled only in expert mode.
        If bLotusOn = False Then
            ' Если Lotus не поддерживается в связи с его отсутствием - 
            ' прячем нафиг все лишнее
            Me.gbxLotus.Visible = False
            Me.dgrSearch.Height += (Me.gbxLotus.Height + 5)

        Else
            If bAllowExpertFeatures = False Then
                ' Прячем экспертную часть
                Me.gbxLotus.Enabled = False
            Else
                Me.gbxLotus.Enabled = True
            End If

        End If

        ' Товарные группы
        Me.cmbGroup.Items.Add("Арматура Rendario")
        ' The group list and the discount list below must keep the same order, because
        ' cmbGroup_SelectedIndexChanged copies the group index straight into cmbDiscount.
        Me.cmbGroup.Items.Add("Дизайн-радиаторы RENDARIO")
        Me.cmbGroup.Items.Add("Радиаторы Rendario")
        Me.cmbGroup.Items.Add("Радиаторы Rendario (объекты)")
        Me.cmbGroup.Items.Add("Радиаторы Rendario - TEMPO")
        Me.cmbGroup.Items.Add("Некоммерческие материалы")
        ' This fires cmbGroup_SelectedIndexChanged while cmbDiscount is still empty, so the
        ' Items.Count > 3 test fails and the discount is set separately below.
        Me.cmbGroup.SelectedIndex = 0

        ' Группы скидки
        Me.cmbDiscount.Items.Add("Арматура Rendario")
        Me.cmbDiscount.Items.Add("Дизайн-радиаторы RENDARIO")
        Me.cmbDiscount.Items.Add("Радиаторы RENDARIO")
        Me.cmbDiscount.Items.Add("Радиаторы Rendario (объекты)")
        Me.cmbDiscount.Items.Add("Радиаторы RENDARIO TEMPO")
        Me.cmbDiscount.Items.Add("Некоммерческие материалы")
        Me.cmbDiscount.SelectedIndex = 0

        ' Дополняем комбобоксы данными
        sList = New String() {"Не имеет значения", "В диапазоне", "Не менее", "Не более", _
                              "Исключая диапазон", "Имеет значение"}
        ' The index order of sList is what cmdParamSearch_Click tests by number: 1 range, 2 not
        ' less than, 3 not more than, 4 outside range, 5 equal to.
        Me.cmbHeight.Items.AddRange(sList)
        ' Setting the index fires cmbHeight_SelectedIndexChanged, which enables or disables the
        ' two height boxes for the first rule; the other rule combos below work the same way.
        Me.cmbHeight.SelectedIndex = 0

        Me.cmbLength.Items.AddRange(sList)
        Me.cmbLength.SelectedIndex = 0

        Me.cmbType.Items.AddRange(sList)
        Me.cmbType.SelectedIndex = 0

        ' Every bound box starts at "0", a non-negative whole number, so picking a rule without
        ' typing still passes validation.
        Me.txtHeightFrom.Text = "0"
        Me.txtHeightTo.Text = "0"
        Me.txtLengthFrom.Text = "0"
        Me.txtLengthTo.Text = "0"
        Me.txtTypeFrom.Text = "0"
        Me.txtTypeTo.Text = "0"

        Me.cmbPower.Items.AddRange(sList)
        Me.cmbPower.SelectedIndex = 0

        Me.txtPowerFrom.Text = "0"
        Me.txtPowerTo.Text = "0"

        Me.cmbSPrice.Items.AddRange(sList)
        Me.cmbSPrice.SelectedIndex = 0
        Me.txtSPriceFrom.Text = "0"
        Me.txtSPriceTo.Text = "0"

        ' Заполняем размещение
        sGList = Nothing
        ' Only the returned list is used; any non-Nothing list is added whatever the Boolean
        ' result says.
        bReturnValue = modDBs.GetSearchPatterns(sGList)
        Me.cmbPattern.Items.Clear()
        ' Item 0 acts as the "any" marker: cmdParamSearch_Click turns it into Nothing, and
        ' cmbPattern_SelectedIndexChanged treats index 0 as no choice.
        Me.cmbPattern.Items.Add("Не имеет значения")
        If IsNothing(sGList) = False Then
            Me.cmbPattern.Items.AddRange(sGList)
        End If
        ' Selecting index 0 fires cmbPattern_SelectedIndexChanged, which resets cmbSeries to its
        ' marker and disables it, and that in turn resets and disables cmbModels.
        Me.cmbPattern.SelectedIndex = 0

        ' Заполняем в обязательном порядке комбобокс "Цвет"
        sList = New String() {"Не имеет значения", "Стандартный", "Нестандартный"}
        ' The colour index is later passed to modDBs as is: 0 any, 1 standard, 2 non-standard.
        Me.cmbColor.Items.AddRange(sList)
        Me.cmbColor.SelectedIndex = 0

        ' Устанавливаем значение кнопки дельта
        Me.cmdDelta.Text = "∆T = " & dDelta & " ºC"

    End Sub

    ''' <summary>
    ''' Validates the edit fields in a fixed order (required texts, then price, then weight),
    ''' stopping with a message at the first failure, then builds one LotusFields record and hands
    ''' it to modLotus.Save_Cards.
    ''' </summary>
    Private Sub cmdSaveToLotus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveToLotus.Click
        Dim sResultMessage As String

        ' Первый этап - проверка значений полей.
        ' Не должно быть пустых текстовых полей (и нечисловых в цене/весе).
        If txtCode.Text = Nothing Or txtName.Text = Nothing Or cmbDiscount.Text = Nothing _
           Or cmbGroup.Text = Nothing Then
            ' Какое-то из обязательно заполняемых полей имеет значение "Nothing"
            MsgBox("Недопустимые значения текстовых полей!", MsgBoxStyle.Exclamation, "Внимание!")
            ' In VB an empty string compares equal to Nothing, so a blank code, name or combo text
            ' is refused here.
            Exit Sub
        End If

        ' Shared second half of the error text; each numeric check below prepends its own first
        ' line.
        sResultMessage = "Возможно, данное поле содержит нечисловые данные или неправильный " & _
                         "разделитель разрядной части (в текущей системе " & sSystemDivider & ")"

        ' Проверка значений цены и веса.
        If Not IsNumeric(txtPrice.Text) Then
            ' The price must pass IsNumeric before the CDbl further down can run without throwing.
            sResultMessage = "Указанное значение цены является неверным!" & vbNewLine & sResultMessage
            MsgBox(sResultMessage, MsgBoxStyle.Exclamation, "Внимание!")
            Exit Sub
        End If

        If Not IsNumeric(txtWeight.Text) Then
            sResultMessage = "Указанное значение веса является неверным!" & vbNewLine & sResultMessage
            MsgBox(sResultMessage, MsgBoxStyle.Exclamation, "Внимание!")
            Exit Sub
        End If

        ' Заполняем структуру необходимыми данными, если все в порядке
        ' Создаем структуру и заполняем её данными.
        Dim uLotusFields(0) As LotusFields

        ' Only group, code, name, discount, price and weight come from the form; the rest are
        ' fixed: maker code copies the code, old code is empty, box count is 1, discount percent
        ' and minimum order are 0.
        With uLotusFields(0)
            ' Группа
            .sGroup = cmbGroup.Text
            ' Код
            .sCode = txtCode.Text
            ' Наименование
            .sName = txtName.Text
            ' Группа скидки
            .sDiscount = cmbDiscount.Text
            ' Код производителя
            ' пока код производителя сделаем таким же как и сам код
            .sManCode = .sCode

            ' Цена
            .dPrice = CDbl(txtPrice.Text)

            ' Вес
            .dWeight = CDbl(txtWeight.Text)

            ' Код старой позиции (в случае замены) - пока не обрабатывается
            .sOldCode = ""

            ' Производитель
            .sProducer = "RENDARIO N.V."

            ' Поставщик
            .sSupplier = "RENDARIO N.V."

            ' Единицы измерения
            .sMesure = "шт"

            ' Колличество в коробке по умолчанию - 1 шт
            .iCountInBox = 1

            ' Скидка (процент) - по умолчанию 0%, т.е. скидка не определена
            .iDiscount = 0

            ' Минимальное количество заказа
            .iMinQuantity = 0

            ' Комментарии
            .sComments = "Added by JHL (expert mode) v." & Application.ProductVersion

            ' Предупреждение
            If Me.cbxWarning.Checked = True Then
                ' When the box is unchecked, iWarning keeps the value a new LotusFields element
                ' starts with.
                .iWarning = 1
            End If

        End With

        ' Пробуем записать в базу
        Dim bReturnValue As Boolean
        ' Cleared so that the message shown afterwards is whatever sResultMessage holds after
        ' Save_Cards returns.
        sResultMessage = vbNullString
        ' The record goes in as a one-element array, the form Save_Cards takes.
        bReturnValue = modLotus.Save_Cards(uLotusFields, sResultMessage)
        If bReturnValue = True Then
            ' Все ОК!
            MsgBox(sResultMessage, MsgBoxStyle.Information)
        Else
            ' Прочий облом
            MsgBox(sResultMessage, MsgBoxStyle.Exclamation)
        End If
        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills code, name, price and weight from grid columns 0, 1, 2 and 4 of the current row,
    ''' skipping heat output in column 3.
    ''' </summary>
    Private Sub dgrSearch_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgrSearch.CellMouseDoubleClick
        Try
            ' The row comes from CurrentCell, not from the event arguments; with no current cell
            ' this throws and the Catch clears the fields.
            Dim iCurrentRow As Integer = dgrSearch.CurrentCell.RowIndex
            ' A row whose code cell is empty leaves the edit fields unchanged.
            If dgrSearch.Item(0, iCurrentRow).Value <> Nothing Then
                Me.txtCode.Text = dgrSearch.Item(0, iCurrentRow).Value
                Me.txtName.Text = dgrSearch.Item(1, iCurrentRow).Value
                Me.txtPrice.Text = dgrSearch.Item(2, iCurrentRow).Value
                Me.txtWeight.Text = dgrSearch.Item(4, iCurrentRow).Value
            End If
        Catch ex As Exception
            ' On the one-column notice table, Item(1, ...) throws, so double-clicking the notice
            ' ends here and empties all four fields.
            Me.txtCode.Text = Nothing
            Me.txtName.Text = Nothing
            Me.txtPrice.Text = Nothing
            Me.txtWeight.Text = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Copies the group index into cmbDiscount once the discount list has more than three items;
    ''' e.g. group index 2 selects discount index 2, which only makes sense while both lists keep
    ''' the same order.
    ''' </summary>
    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged
        Dim sString As String

        sString = cmbGroup.Text
        If sString.Length > 0 Then
            If cmbDiscount.Items.Count > 3 Then
                ' Только если не 'некоммерческие материалы'
                cmbDiscount.SelectedIndex = cmbGroup.SelectedIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Colours the code red when it contains a letter in the ranges А-Я or а-я, otherwise blue when
    ''' it contains a space, otherwise black; "AB 12" is blue, while the same text with a Cyrillic А
    ''' is red.
    ''' </summary>
    Private Sub txtCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        ' Подсвечиваем код товара, если он содержит русские буквы или пробелы
        Try
            Dim sText As String

            sText = txtCode.Text
            ' Empty text equals Nothing in VB, so clearing the box returns here and the colour
            ' stays as it was.
            If sText = Nothing Then Exit Sub

            If sText.Length > 0 Then
                ' The character class covers only the А-Я and а-я code ranges, so Ё and ё fall
                ' outside it.
                If System.Text.RegularExpressions.Regex.IsMatch(sText, "[А-Яа-я]") Then
                    ' Русские буковки внедрены
                    txtCode.ForeColor = Color.Red
                ElseIf sText.Contains(" ") Then
                    ' Пробелы тырить, наверное, буду....:)
                    txtCode.ForeColor = Color.Blue
                Else
                    txtCode.ForeColor = Color.Black
                End If
            Else
                txtCode.ForeColor = Color.Black
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the model list whenever the series changes, starting from the "any" marker at index
    ''' 0.
    ''' </summary>
    Private Sub cmbSeries_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSeries.SelectedIndexChanged

        ' Очищаем комбобокс "Модели"
        Me.cmbModels.Items.Clear()
        Me.cmbModels.Items.Add("Не имеет значения")

        ' Если отсутствует выбранное значение - то ничего не делаем
        If Me.cmbSeries.SelectedIndex > 0 Then
            Dim bReturnValue As Boolean
            Dim sGList() As String

            ' Заполняем список приборов
            sGList = Nothing
            ' The query uses both the current placement text and the series text, so it depends on
            ' cmbPattern already holding its final value.
            bReturnValue = modDBs.GetSearchModels(Me.cmbPattern.Text, Me.cmbSeries.Text, sGList)

            If Not IsNothing(sGList) Then
                Me.cmbModels.Items.AddRange(sGList)
            End If

            Me.cmbModels.Enabled = True

            ' Считаем кол-во элементов. Если у нас только один - то автоматически
            ' выбираем его.
            If Not IsNothing(sGList) AndAlso sGList.GetUpperBound(0) = 0 Then
                Me.cmbModels.SelectedIndex = 1
                Exit Sub
            End If
        Else
            ' With the series marker selected, models are disabled and only the marker remains.
            Me.cmbModels.Enabled = False
        End If

        ' Reached when no series is chosen or the series has zero or several models, so the marker
        ' is selected.
        Me.cmbModels.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Enables the from/to power boxes for the chosen rule: only the lower box for not-less-than
    ''' and equal-to, only the upper box for not-more-than, both for range and outside range.
    ''' </summary>
    Private Sub cmbPower_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPower.SelectedIndexChanged
        Select Case cmbPower.SelectedIndex
            Case SearchRules.Any
                Me.txtPowerFrom.Enabled = False
                Me.txtPowerTo.Enabled = False
            Case SearchRules.Between, SearchRules.Except
                Me.txtPowerFrom.Enabled = True
                Me.txtPowerTo.Enabled = True
            Case SearchRules.NotLower, SearchRules.Equal
                Me.txtPowerFrom.Enabled = True
                Me.txtPowerTo.Enabled = False
            Case SearchRules.NotHigher
                Me.txtPowerFrom.Enabled = False
                Me.txtPowerTo.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Validates the bounds the chosen rules use, gathers every filter, and calls
    ''' modDBs.FindSearchParams; the result is shown in the grid the same way as the text search,
    ''' with fonts set explicitly.
    ''' </summary>
    Private Sub cmdParamSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParamSearch.Click
        ' А вот здесь мы уже будем искать в базе по параметрам.
        Dim iTemp As Integer
        Dim iColor As Integer
        Dim bReturnValue As Boolean
        Dim sModel, sPattern, sSeries, sText As String
        Dim uHeight, uLength, uType, uPower, uSPrice As modDBs.Params

        ' Проверяем достоверность введенных значений
        ' Высота
        Select Case cmbHeight.SelectedIndex
            ' The lower box is checked for rules 1, 2, 4 and 5 and the upper box for rules 1, 3
            ' and 4, which are the boxes the rule handlers enable; e.g. "12.5" fails the separator
            ' test and "-3" fails the sign test.
            Case 1, 2, 4, 5
                sText = txtHeightFrom.Text
                ' Or evaluates every test, which is harmless here because TextBox.Text is a
                ' string; refusing "." and "," keeps CInt from rounding a fractional value.
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Высота, от'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Высота, от'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' The upper height bound, checked for range, not-more-than and outside-range rules.
        Select Case cmbHeight.SelectedIndex
            Case 1, 3, 4
                sText = txtHeightTo.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Высота, до'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Высота, до'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' Длина
        Select Case cmbLength.SelectedIndex
            ' The lower length bound follows the same rule numbers as height.
            Case 1, 2, 4, 5
                sText = txtLengthFrom.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Длина, от'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Длина, от'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' The upper length bound follows the same rule numbers as height.
        Select Case cmbLength.SelectedIndex
            Case 1, 3, 4
                sText = txtLengthTo.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Длина, до'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Длина, до'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' Теплоотдача
        Select Case cmbPower.SelectedIndex
            ' The lower heat-output bound follows the same rule numbers as height.
            Case 1, 2, 4, 5
                sText = txtPowerFrom.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Теплоотдача, от'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Теплоотдача, от'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' The upper heat-output bound follows the same rule numbers as height.
        Select Case cmbPower.SelectedIndex
            Case 1, 3, 4
                sText = txtPowerTo.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Теплоотдача, до'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Теплоотдача, до'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' Цена
        Select Case cmbSPrice.SelectedIndex
            ' The lower price bound follows the same rule numbers; only whole prices pass.
            Case 1, 2, 4, 5
                sText = txtSPriceFrom.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Цена, от'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Цена, от'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' The upper price bound follows the same rule numbers as the lower one.
        Select Case cmbSPrice.SelectedIndex
            Case 1, 3, 4
                sText = txtSPriceTo.Text
                If Not IsNumeric(sText) Or sText.Contains(".") Or sText.Contains(",") Then
                    MsgBox("Недопустимые значения в поле 'Цена, до'! " & _
                    "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                Else
                    iTemp = CInt(sText)
                    If iTemp < 0 Then
                        MsgBox("Недопустимые значения в поле 'Цена, до'! " & _
                        "Возможны только целые неотрицательные значения.", MsgBoxStyle.Exclamation, "Внимание!")
                        Exit Sub
                    End If
                End If
        End Select

        ' Все "входные" значения - корректны. Натравливаем modDBs на сей вояж.

        Me.pgbSearch.Visible = True ' Показываем progress bar

        ' Серия прибора
        sSeries = cmbSeries.Text ' Получаем загв. серии
        ' Leaving the "any" marker selected passes Nothing to modDBs, so that filter is dropped.
        If sSeries = cmbSeries.Items(0).ToString Then sSeries = Nothing

        ' Модель прибора
        sModel = cmbModels.Text  ' Получаем загв. модели
        If sModel = cmbModels.Items(0).ToString Then sModel = Nothing

        ' Размещение
        sPattern = cmbPattern.Text
        If sPattern = cmbPattern.Items(0).ToString Then sPattern = Nothing

        ' Диапазон параметров
        uHeight.sLowValue = txtHeightFrom.Text
        uHeight.sHighValue = txtHeightTo.Text
        uHeight.iType = cmbHeight.SelectedIndex
        uLength.sLowValue = txtLengthFrom.Text
        uLength.sHighValue = txtLengthTo.Text
        uLength.iType = cmbLength.SelectedIndex
        uType.sLowValue = txtTypeFrom.Text
        uType.sHighValue = txtTypeTo.Text
        uType.iType = cmbType.SelectedIndex
        uPower.sLowValue = txtPowerFrom.Text
        uPower.sHighValue = txtPowerTo.Text
        uPower.iType = cmbPower.SelectedIndex
        uSPrice.sLowValue = txtSPriceFrom.Text
        uSPrice.sHighValue = txtSPriceTo.Text
        uSPrice.iType = cmbSPrice.SelectedIndex

        ' Цвет (стандарт/нестандарт)
        iColor = Me.cmbColor.SelectedIndex

        ' Чистим таблицу
        uTable = New DataTable

        ' Выполняем поиск
        bReturnValue = modDBs.FindSearchParams(sPattern, sSeries, sModel, iColor, _
                                               uHeight, uLength, uType, _
                                               uPower, uSPrice, uTable)

        ' On failure, as in the text search, a one-column notice table replaces any results.
        If bReturnValue = False Then

            uTable = New DataTable

            Dim uRows As DataRowCollection = uTable.Rows
            uTable.Columns.Add("Внимание!")
            uRows.Add(New Object() {"Соответсвующие данным параметрам модели не найдены в базе!"})
            ' Fonts are set on every search, so the notice and the result tables look the same.
            dgrSearch.ColumnHeadersDefaultCellStyle.Font = _
                      New Font("Verdana", 8, FontStyle.Bold)
            dgrSearch.DefaultCellStyle.Font = _
                      New Font("Verdana", 8, FontStyle.Regular)
            dgrSearch.DataSource = uTable
            dgrSearch.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgrSearch.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgrSearch.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        Else
            ' А теперь все это связываем с элементами управления

            dgrSearch.ColumnHeadersDefaultCellStyle.Font = _
                      New Font("Verdana", 8, FontStyle.Bold)
            dgrSearch.DefaultCellStyle.Font = _
                      New Font("Verdana", 8, FontStyle.Regular)

            Try
                ' Binding regenerates columns, and the formatting below expects the same
                ' five-column order as the text search.
                dgrSearch.DataSource = uTable

                '-----------------------------------------------------------------
                ' Код (дабы его потом искать в Lotus)
                dgrSearch.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                dgrSearch.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(0).HeaderText = "Код"

                ' Наименование
                dgrSearch.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(1).HeaderText = "Наименование"
                dgrSearch.Columns(1).Width = 350

                ' Цена 
                dgrSearch.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(2).SortMode = DataGridViewColumnSortMode.Automatic
                dgrSearch.Columns(2).HeaderText = "Цена, €"

                ' Теплоотдача
                dgrSearch.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(3).SortMode = DataGridViewColumnSortMode.Automatic
                ' The header captures dDelta at search time, the same way the text search does.
                dgrSearch.Columns(3).HeaderText = "W (" & dDelta & ")"

                ' Вес (кг). Mono sizes a header-sized column when its mode is set, so the header
                ' text comes first.
                dgrSearch.Columns(4).HeaderText = "Вес, кг"
                dgrSearch.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                dgrSearch.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                dgrSearch.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        ' Hidden on both paths, after the Catch too.
        Me.pgbSearch.Visible = False ' Прячем progress bar
    End Sub

    ''' <summary>
    ''' frmDelta is modal, so dDelta is read only after it closes, and the button caption then shows
    ''' the new value.
    ''' </summary>
    Private Sub cmdDelta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelta.Click
        frmDelta.ShowDialog(Me)
        Me.cmdDelta.Text = "∆T = " & dDelta & " ºC"
    End Sub

    ''' <summary>
    ''' Writes uTable to XML or to semicolon-separated text, depending on the filter chosen in the
    ''' save dialog.
    ''' </summary>
    Private Sub mnuExportSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportSaveAs.Click
        Dim uFileDialog As SaveFileDialog
        Dim sString As String

        If Me.dgrSearch.Rows.Count < 1 Or Me.dgrSearch.Columns.Count < 2 _
            Then
            ' Таблица не существует. В ней нет таблиц, нет заголовков... - вообщем облом
            MsgBox("Данные для экспорта отсутствуют!", MsgBoxStyle.Exclamation, "Внимание!")
            Exit Sub
        End If

        ' A new dialog each time, so the last folder and filter choice are not kept in this form.
        uFileDialog = New SaveFileDialog()
        ' FilterIndex is 1-based: 1 selects XML, 2 selects CSV.
        uFileDialog.Filter = "XML-документ|*.xml|Текстовый документ с разделителями (CSV)|*csv" ' Чтобы не мутить подстановочные знаки и прочее при сохранении
        uFileDialog.Title = "Сохранение таблицы в файл..."
        ' Cancelling leaves FileName empty, and the check below relies on that instead of on the
        ' dialog result.
        uFileDialog.ShowDialog()

        If uFileDialog.FileName = "" Then
            ' Выбрана кнопка "Отмена"
            Exit Sub
        Else
            ' This is the XML branch; any other filter index takes the CSV branch.
            If uFileDialog.FilterIndex = 1 Then
                Try
                    ' Xml
                    uTable.TableName = Application.ProductName
                    uTable.WriteXml(uFileDialog.FileName, True)

                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                End Try

            Else
                ' Типа 'Csv'
                ' Собираем в строку из датаСета
                Dim sCSV As String = Nothing

                ' Each cell is written with ToString and joined by ";" with no quoting, e.g. a row
                ' {A1, Panel, 10} becomes "A1;Panel;10".
                For r As Integer = 0 To uTable.Rows.Count - 1
                    For c As Integer = 0 To uTable.Columns.Count - 1
                        sCSV = sCSV & uTable.Rows(r)(c).ToString & ";"
                    Next

                    ' Drops the separator added after the last cell of the row.
                    sCSV = Strings.Left(sCSV, Len(sCSV) - 1) ' Отрубаем последний ';'
                    sCSV = sCSV & vbNewLine ' Переходим на новую строку

                Next

                ' Drops the line break after the last row, so the file does not end with an empty
                ' line.
                sCSV = Strings.Left(sCSV, Len(sCSV) - Len(vbNewLine)) ' Отрубаем последний Enter
                ' The check is case-sensitive and looks only at the last four characters, e.g.
                ' "report.txt" becomes "report.txt.csv".
                If Strings.Right(uFileDialog.FileName, 4) <> ".csv" Then
                    uFileDialog.FileName = uFileDialog.FileName & ".csv"
                End If
                ' Записываем в файл
                Try
                    ' File.WriteAllText without an encoding argument writes UTF-8.
                    System.IO.File.WriteAllText(uFileDialog.FileName, sCSV)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Внимание!")
                    Exit Sub
                End Try
            End If
        End If

        ' Each failure path exits with its own message, so this line runs only after a successful
        ' write.
        MsgBox("Файл '" & uFileDialog.FileName & "' успешно экспортирован!", _
               MsgBoxStyle.Information)

    End Sub

    Private Sub cmbSPrice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSPrice.SelectedIndexChanged
        Select Case cmbSPrice.SelectedIndex
            ' NotLower and Equal use only the lower box, NotHigher only the upper box, and Between
            ' and Except use both.
            Case SearchRules.Any
                Me.txtSPriceFrom.Enabled = False
                Me.txtSPriceTo.Enabled = False
            Case SearchRules.Between, SearchRules.Except
                Me.txtSPriceFrom.Enabled = True
                Me.txtSPriceTo.Enabled = True
            Case SearchRules.NotLower, SearchRules.Equal
                Me.txtSPriceFrom.Enabled = True
                Me.txtSPriceTo.Enabled = False
            Case SearchRules.NotHigher
                Me.txtSPriceFrom.Enabled = False
                Me.txtSPriceTo.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the series list from the chosen placement and resets it to the "any" marker when no
    ''' placement is chosen.
    ''' </summary>
    Private Sub cmbPattern_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPattern.SelectedIndexChanged
        ' Очищаем комбобокс серии
        Me.cmbSeries.Items.Clear()
        Me.cmbSeries.Items.Add("Не имеет значения")

        ' Если отсутствует выбранное значение - то ничего не делаем
        If Me.cmbPattern.SelectedIndex > 0 Then
            Dim bReturnValue As Boolean
            Dim sGList() As String

            ' Заполняем серии
            sGList = Nothing
            ' Series are queried for the placement text only; models are loaded later, when the
            ' series changes.
            bReturnValue = modDBs.GetSearchSeries(Me.cmbPattern.Text, sGList)
            If Not IsNothing(sGList) Then
                Me.cmbSeries.Items.AddRange(sGList)
            End If

            Me.cmbSeries.Enabled = True

            ' Считаем кол-во элементов. Если у нас только один - то автоматически
            ' выбираем его.
            If Not IsNothing(sGList) AndAlso sGList.GetUpperBound(0) = 0 Then
                ' Selecting the only series fires cmbSeries_SelectedIndexChanged, which loads that
                ' series' models at once.
                Me.cmbSeries.SelectedIndex = 1
                Exit Sub
            End If
        Else
            Me.cmbSeries.Enabled = False
        End If

        ' Selecting the marker fires cmbSeries_SelectedIndexChanged, which resets and disables the
        ' model list.
        Me.cmbSeries.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Matches the sender by Name: four tabs bring frmMain to the top-left corner and call its own
    ''' pbxTAB_Click with its matching box, the Unit tab opens frmUH and the Clima tab opens frmCC;
    ''' pbxTABDB matches no branch, so its click does nothing.
    ''' </summary>
    Private Sub pbxTAB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTABClima.Click, pbxTABUnit.Click, pbxTABDB.Click, pbxTABParts.Click, pbxTABTop.Click, pbxTABDesign.Click, pbxTABLow.Click
        Dim sTag As Object

        ' sender is an Object, and its Name is read late-bound.
        sTag = sender.Name
        If sTag = pbxTABLow.Name Then
            frmMain.Show()
            frmMain.Left = 0
            frmMain.Top = 0
            ' Calling frmMain's handler with its own picture box makes that form switch to the tab
            ' just clicked here.
            frmMain.pbxTAB_Click(frmMain.pbxTABLow, Nothing)
            If frmMain.Focused = False Then frmMain.Focus()
        ElseIf sTag = pbxTABDesign.Name Then
            frmMain.Show()
            frmMain.Left = 0
            frmMain.Top = 0
            frmMain.pbxTAB_Click(frmMain.pbxTABDesign, Nothing)
            If frmMain.Focused = False Then frmMain.Focus()
        ElseIf sTag = pbxTABTop.Name Then
            frmMain.Show()
            frmMain.Left = 0
            frmMain.Top = 0
            frmMain.pbxTAB_Click(frmMain.pbxTABTop, Nothing)
            If frmMain.Focused = False Then frmMain.Focus()
        ElseIf sTag = pbxTABParts.Name Then
            frmMain.Show()
            frmMain.Left = 0
            frmMain.Top = 0
            frmMain.pbxTAB_Click(frmMain.pbxTABParts, Nothing)
            If frmMain.Focused = False Then frmMain.Focus()
        ElseIf sTag = pbxTABUnit.Name Then
            frmUH.Show()
            frmUH.Top = 0
            frmUH.Left = 0
            If frmUH.Focused = False Then frmUH.Focus()
        ElseIf sTag = pbxTABClima.Name Then
            frmCC.Show()
            frmCC.Top = 0
            frmCC.Left = 0
            If frmCC.Focused = False Then frmCC.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows the hover image from slot 1; pbxTABDB matches no branch, so its image is never
    ''' swapped.
    ''' </summary>
    Private Sub pbxTAB_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTABClima.MouseEnter, pbxTABUnit.MouseEnter, pbxTABDB.MouseEnter, pbxTABParts.MouseEnter, pbxTABTop.MouseEnter, pbxTABDesign.MouseEnter, pbxTABLow.MouseEnter
        Dim sTag As Object

        sTag = sender.Name
        If sTag = pbxTABLow.Name Then
            sender.Image = Me.imgTABLow(1)
        ElseIf sTag = pbxTABDesign.Name Then
            sender.Image = Me.imgTABDesign(1)
        ElseIf sTag = pbxTABTop.Name Then
            sender.Image = Me.imgTABTop(1)
        ElseIf sTag = pbxTABParts.Name Then
            sender.Image = Me.imgTABParts(1)
        ElseIf sTag = pbxTABUnit.Name Then
            sender.Image = Me.imgTABUnit(1)
        ElseIf sTag = pbxTABClima.Name Then
            sender.Image = Me.imgTABClima(1)
        End If

    End Sub

    ''' <summary>
    ''' Puts back the idle image from slot 0, the reverse of MouseEnter.
    ''' </summary>
    Private Sub pbxTAB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxTABClima.MouseLeave, pbxTABUnit.MouseLeave, pbxTABDB.MouseLeave, pbxTABParts.MouseLeave, pbxTABTop.MouseLeave, pbxTABDesign.MouseLeave, pbxTABLow.MouseLeave
        Dim sTag As Object

        sTag = sender.Name
        If sTag = pbxTABLow.Name Then
            sender.Image = Me.imgTABLow(0)
        ElseIf sTag = pbxTABDesign.Name Then
            sender.Image = Me.imgTABDesign(0)
        ElseIf sTag = pbxTABTop.Name Then
            sender.Image = Me.imgTABTop(0)
        ElseIf sTag = pbxTABParts.Name Then
            sender.Image = Me.imgTABParts(0)
        ElseIf sTag = pbxTABUnit.Name Then
            sender.Image = Me.imgTABUnit(0)
        ElseIf sTag = pbxTABClima.Name Then
            sender.Image = Me.imgTABClima(0)
        End If
    End Sub

    ''' <summary>
    ''' Same rule-to-box mapping as the power and price handlers, applied to the height boxes.
    ''' </summary>
    Private Sub cmbHeight_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbHeight.SelectedIndexChanged
        ' Блокируем/разблокируем значения
        Select Case cmbHeight.SelectedIndex
            Case SearchRules.Any
                Me.txtHeightFrom.Enabled = False
                Me.txtHeightTo.Enabled = False
            Case SearchRules.Between, SearchRules.Except
                Me.txtHeightFrom.Enabled = True
                Me.txtHeightTo.Enabled = True
            Case SearchRules.NotLower, SearchRules.Equal
                Me.txtHeightFrom.Enabled = True
                Me.txtHeightTo.Enabled = False
            Case SearchRules.NotHigher
                Me.txtHeightFrom.Enabled = False
                Me.txtHeightTo.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule-to-box mapping, applied to the length boxes.
    ''' </summary>
    Private Sub cmbLength_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLength.SelectedIndexChanged
        ' Блокируем/разблокируем значения
        Select Case cmbLength.SelectedIndex
            Case SearchRules.Any
                Me.txtLengthFrom.Enabled = False
                Me.txtLengthTo.Enabled = False
            Case SearchRules.Between, SearchRules.Except
                Me.txtLengthFrom.Enabled = True
                Me.txtLengthTo.Enabled = True
            Case SearchRules.NotLower, SearchRules.Equal
                Me.txtLengthFrom.Enabled = True
                Me.txtLengthTo.Enabled = False
            Case SearchRules.NotHigher
                Me.txtLengthFrom.Enabled = False
                Me.txtLengthTo.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule-to-box mapping for the type boxes, whose text and rule index go into uType in
    ''' cmdParamSearch_Click.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        ' Блокируем/разблокируем значения
        Select Case cmbType.SelectedIndex
            Case SearchRules.Any
                Me.txtTypeFrom.Enabled = False
                Me.txtTypeTo.Enabled = False
            Case SearchRules.Between, SearchRules.Except
                Me.txtTypeFrom.Enabled = True
                Me.txtTypeTo.Enabled = True
            Case SearchRules.NotLower, SearchRules.Equal
                Me.txtTypeFrom.Enabled = True
                Me.txtTypeTo.Enabled = False
            Case SearchRules.NotHigher
                Me.txtTypeFrom.Enabled = False
                Me.txtTypeTo.Enabled = True
        End Select
    End Sub
End Class
