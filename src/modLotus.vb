Imports System.IO
Imports System.Security.Cryptography


Module modLotus

#Region "Public && Private Variables ..."

    ''' <summary>
    ''' Per-user fallback location of the encrypted password file. Code_Save and Code_Restore use it
    ''' only when the fixed path below has no file.
    ''' </summary>
    Dim JHL_INI_PATH As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                                  "\JHL.ini"
    ''' <summary>
    ''' Fixed location that is checked first. If a file exists here, Code_Restore reads it and
    ''' Code_Save overwrites it, so the per-user file is ignored.
    ''' </summary>
    Dim JHL_INI_PATH_LOTUS As String = "C:\JHL\JHL.ini"

    ' Variables
    Private uLotusSession As Domino.NotesSession
    ''' <summary>
    ''' Session, database and view are shared by all methods. Save_Cards and FindAny_Lotus_Table
    ''' create the session, Initialize fills the database and the view, and Release_Lotus clears all
    ''' three, so each public entry point must recreate the session before calling Initialize.
    ''' </summary>
    Private uLotusDB As Domino.NotesDatabase
    Private uLotusView As Domino.NotesView
    ''' <summary>
    ''' Get_Lotus_Info turns sLotusOption into sLotusServer and sLotusDBFile. Save_Cards and
    ''' FindAny_Lotus_Table pass those two values to Initialize, so Get_Lotus_Info has to run first.
    ''' </summary>
    Public sLotusOption As String
    Public sLotusServer As String
    Public sLotusDBFile As String

    ' Logs
    Private lNewDocs As Long
    ''' <summary>
    ''' Reset at the start of every Save_Cards run. The numbered short lists go into the result
    ''' message. The ...All lines add a timestamp, machine name, user name and action, and are
    ''' appended to the daily log file.
    ''' </summary>
    Private sNewDocs As String
    Private sNewDocsAll As String
    Private lUpdatedDocs As Long
    Private sUpdatedDocs As String
    Private sUpdatedDocsAll As String

    ''' <summary>
    ''' Column positions of the DataTable built by FindAny_Lotus_Table. The twenty values 0 to 19
    ''' follow the same order as the columns added there, so reordering either one breaks lookups by
    ''' this enum.
    ''' </summary>
    Public Enum TC
        Number = 0
        Code = 1
        Group = 2
        Name = 3
        Price = 4
        Producer = 5
        Discount = 6
        Weight = 7
        MinQuantity = 8
        Mesure = 9
        CountInBox = 10
        Supplier = 11
        Comments = 12
        OldCode = 13
        ManCode = 14
        iDiscount = 15
        Modified = 16
        ModifiedBy = 17
        DocID = 18
        Warning = 19
    End Enum

#End Region 'Public && Private Variables ...

#Region "Get Lotus Information"

    ''' <summary>
    ''' Fills the server and database file from the selected option. The database path differs per
    ''' option, for example "SPB\pricelst.nsf" for one and "CKAT\pricelst.nsf" for most others.
    ''' </summary>
    Public Sub Get_Lotus_Info()

        Select Case sLotusOption

            Case "Москва"
                sLotusServer = "moscow-server.example"
                sLotusDBFile = "CKAT\pricelst.nsf"

            Case "Санкт-Петербург"
                sLotusServer = "spb-server.example"
                sLotusDBFile = "SPB\pricelst.nsf"

            Case "Сочи"
                sLotusServer = "sochi-server.example"
                sLotusDBFile = "ckat\pricelst.nsf"

            Case "Казань"
                sLotusServer = "kazan-server.example"
                sLotusDBFile = "CKAT\pricelst.nsf"

            Case "Киев"
                sLotusServer = "kiev-server.example"
                sLotusDBFile = "CKAT\pricelst.nsf"

            ' This option keeps whatever server and file values are already set, so values entered
            ' elsewhere survive.
            Case "Другой"
            'Do nothing

            Case Else
                ' An unknown or empty option is rewritten to the first city, so after this call
                ' sLotusOption always holds one of the listed names.
                sLotusOption = "Москва"
                sLotusServer = "moscow-server.example"
                sLotusDBFile = "CKAT\pricelst.nsf"

        End Select

    End Sub

#End Region

#Region "Initialize (Connect to DB and View)"

    ''' <summary>
    ''' Opens the Notes session with the given password. A failure is shown to the user and reported
    ''' as False rather than thrown, which lets Initialize retry with another password.
    ''' </summary>
    Public Function Try_Pass(ByVal sIn As String) As Boolean

        Try
            uLotusSession.Initialize(sIn)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Logs the session in, then opens the database and optionally a view. The session must already
    ''' exist (Save_Cards and FindAny_Lotus_Table create it). Returns False on any failure or when
    ''' the login dialog is cancelled.
    ''' </summary>
    Public Function Initialize(ByRef sServer As String, ByRef sDB As String, ByRef sView As String) As Boolean

        If IsNothing(uLotusSession) Then
            MsgBox("Не удалось создать сессию Lotus", MsgBoxStyle.Exclamation, "Внимание!")
            Return False
        End If

        Dim i As Integer, ok As Boolean, sPass As String
        sPass = Nothing
        ' Up to three attempts. Attempt 0 uses the stored password. Attempts 1 and 2 use the login
        ' form. Example: the stored password fails, the user types a wrong one (the box is
        ' cleared), and the dialog appears again on attempt 2. If that also fails, ok stays False.
        For i = 0 To 2
            '
            If i = 0 Then
                ok = Code_Restore(sPass)

                If ok Then
                    ok = Try_Pass(sPass)

                    If ok Then
                        Exit For
                    End If
                End If

            Else
                ' The text box may still hold a password from an earlier call. In that case it is
                ' tried directly without showing the dialog.
                sPass = frmLogin.txtPass.Text

                If sPass = Nothing Then

                    If frmLogin.ShowDialog() = DialogResult.OK Then
                        sPass = frmLogin.txtPass.Text
                        ok = Try_Pass(sPass)

                        If ok Then
                            If frmLogin.cbxAlwaysUse.Checked Then
                                ok = Code_Save(sPass)
                            End If

                            ' A failed Code_Save does not block the login; only the password check
                            ' decides the result.
                            ok = True
                            Exit For
                        Else
                            ' Clearing the box makes the next attempt show the dialog again
                            ' instead of resubmitting the same wrong password.
                            frmLogin.txtPass.Text = Nothing
                        End If
                    Else
                        ' Cancel ends the whole login immediately, without using the remaining
                        ' attempts.
                        Return False
                    End If

                Else
                    ok = Try_Pass(sPass)

                    If ok Then
                        Exit For
                    End If
                End If

            End If
        Next

        If Not ok Then Return False

        Try
            ' The last argument False tells Domino not to create the database when it is missing,
            ' so a wrong server or path shows up as Nothing and is handled below.
            uLotusDB = uLotusSession.GetDatabase(sServer, sDB, False)

            If IsNothing(uLotusDB) Then
                sPass = "База данных 'Прайс-лист' не найдена на указанном сервере Lotus!" & vbCrLf & vbCrLf
                sPass &= "Попробуйте выбрать другой сервер Lotus (см. меню 'Сервис -> Настройка')."
                MsgBox(sPass, MsgBoxStyle.Exclamation, "Внимание!")
                Return False
            End If

            If uLotusDB.IsOpen Then
                ' The view is opened only when a name is given. FindAny_Lotus_Table passes Nothing
                ' because it searches the whole database, while ProcessDocument needs the view for
                ' key lookups.
                If sView <> Nothing Then
                    uLotusView = uLotusDB.GetView(sView)
                    uLotusView.Refresh()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        Return True

    End Function

#End Region

#Region "Save Card to Lotus"

    ''' <summary>
    ''' Writes one card to the database. It updates the matching document if one exists and creates
    ''' a new one otherwise, then saves and records the action in the module logs. Requires
    ''' Initialize to have opened both uLotusDB and uLotusView.
    ''' </summary>
    Public Function ProcessDocument(ByVal vArray As LotusFields) As Boolean

        Dim uLotusDocument As Domino.NotesDocument
        Dim uLotusItem As Domino.NotesItem

        Dim i As Integer, j As Integer
        ' Snapshots of the short lists, restored if the save fails, so the result message lists
        ' only cards that were actually saved.
        Dim sNewPrev As String = sNewDocs, sUpdatedPrev As String = sUpdatedDocs

        Try
            ' Without a document ID the card is found by its code through the view's sorted key
            ' (exact match). With an ID it is fetched directly, which also allows the code itself
            ' to be changed.
            If vArray.sDocID = Nothing Then
                uLotusDocument = uLotusView.GetDocumentByKey(vArray.sCode, True)
            Else
                uLotusDocument = uLotusDB.GetDocumentByID(vArray.sDocID)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try

        Try

            If Not IsNothing(uLotusDocument) Then
                'Update: Replace the existing items
                If vArray.sDocID <> Nothing Then
                    ' The code is rewritten only when the document was found by ID. When it was
                    ' found by code, the stored code already equals the new one.
                    uLotusItem = uLotusDocument.ReplaceItemValue("PartN", vArray.sCode)
                End If

                ' The update path leaves Form, MinQty, Tip, TypeCur and CurrS unchanged; these are
                ' written only when a document is created.
                uLotusItem = uLotusDocument.ReplaceItemValue("Gr", vArray.sGroup)
                uLotusItem = uLotusDocument.ReplaceItemValue("Product", vArray.sName)
                uLotusItem = uLotusDocument.ReplaceItemValue("Price", vArray.dPrice)
                uLotusItem = uLotusDocument.ReplaceItemValue("FirmMnf", vArray.sProducer)
                uLotusItem = uLotusDocument.ReplaceItemValue("SkMnf", vArray.sDiscount)
                uLotusItem = uLotusDocument.ReplaceItemValue("Weight", vArray.dWeight)
                uLotusItem = uLotusDocument.ReplaceItemValue("Msr", vArray.sMesure)
                uLotusItem = uLotusDocument.ReplaceItemValue("ItemBox", vArray.iCountInBox)
                uLotusItem = uLotusDocument.ReplaceItemValue("Firm", vArray.sSupplier)
                uLotusItem = uLotusDocument.ReplaceItemValue("Comment", vArray.sComments)
                uLotusItem = uLotusDocument.ReplaceItemValue("PartN_Old", vArray.sOldCode)
                uLotusItem = uLotusDocument.ReplaceItemValue("Manufacturer_Part_", vArray.sManCode)
                uLotusItem = uLotusDocument.ReplaceItemValue("Sk", vArray.iDiscount)
                uLotusItem = uLotusDocument.ReplaceItemValue("DateMdf", Date.Now.ToString)
                ' Usd_1 always receives the same value as Price, on both update and creation.
                uLotusItem = uLotusDocument.ReplaceItemValue("Usd_1", vArray.dPrice)
                uLotusItem = uLotusDocument.ReplaceItemValue("idmeasure", "833")
                uLotusItem = uLotusDocument.ReplaceItemValue("iWarning", vArray.iWarning)

                lUpdatedDocs += 1
                ' The local counters i and j record whether this call added to the module
                ' counters, so the failure paths below subtract exactly that.
                j += 1
                sUpdatedDocs &= CStr(lUpdatedDocs) & ") " & vArray.sCode & vbCrLf
                sUpdatedDocsAll &= Date.Now.ToString & ", " & CStr(lUpdatedDocs) & ") " & vArray.sCode & ", " & _
                                            Environment.MachineName & ", " & Environment.UserName & ", updated" & vbCrLf

            Else
                'Add: Create a new document and set its field values
                uLotusDocument = uLotusDB.CreateDocument()
                ' New documents get Form "Pricelist". FindAny_Lotus_Table's search selects on this
                ' value, so documents created without it would not be found.
                uLotusItem = uLotusDocument.AppendItemValue("Form", "Pricelist")
                uLotusItem = uLotusDocument.AppendItemValue("Gr", vArray.sGroup)
                uLotusItem = uLotusDocument.AppendItemValue("PartN", vArray.sCode)
                uLotusItem = uLotusDocument.AppendItemValue("Product", vArray.sName)
                uLotusItem = uLotusDocument.AppendItemValue("Price", vArray.dPrice)
                uLotusItem = uLotusDocument.AppendItemValue("FirmMnf", vArray.sProducer)
                uLotusItem = uLotusDocument.AppendItemValue("SkMnf", vArray.sDiscount)
                uLotusItem = uLotusDocument.AppendItemValue("Weight", vArray.dWeight)
                uLotusItem = uLotusDocument.AppendItemValue("MinQty", vArray.iMinQuantity)
                uLotusItem = uLotusDocument.AppendItemValue("Msr", vArray.sMesure)
                uLotusItem = uLotusDocument.AppendItemValue("ItemBox", vArray.iCountInBox)
                uLotusItem = uLotusDocument.AppendItemValue("Firm", vArray.sSupplier)
                uLotusItem = uLotusDocument.AppendItemValue("Comment", vArray.sComments)
                uLotusItem = uLotusDocument.AppendItemValue("PartN_Old", vArray.sOldCode)
                uLotusItem = uLotusDocument.AppendItemValue("Manufacturer_Part_", vArray.sManCode)
                uLotusItem = uLotusDocument.AppendItemValue("Sk", vArray.iDiscount)
                uLotusItem = uLotusDocument.AppendItemValue("DateMdf", Date.Now.ToString)
                uLotusItem = uLotusDocument.AppendItemValue("Tip", "1")
                uLotusItem = uLotusDocument.AppendItemValue("Usd_1", vArray.dPrice)
                uLotusItem = uLotusDocument.AppendItemValue("TypeCur", "EUR")
                uLotusItem = uLotusDocument.AppendItemValue("CurrS", "EUR")
                uLotusItem = uLotusDocument.AppendItemValue("idmeasure", "833")
                uLotusItem = uLotusDocument.AppendItemValue("iWarning", vArray.iWarning)

                lNewDocs += 1
                i += 1
                sNewDocs &= CStr(lNewDocs) & ") " & vArray.sCode & vbCrLf
                sNewDocsAll &= Date.Now.ToString & ", " & CStr(lNewDocs) & ") " & vArray.sCode & ", " & _
                                            Environment.MachineName & ", " & Environment.UserName & ", added" & vbCrLf
            End If

            'Save document
            If uLotusDocument.Save(True, False, False) Then
                ' Refreshing the view lets a later card with the same code in the same batch be
                ' found by GetDocumentByKey and updated instead of created twice.
                uLotusView.Refresh()
            Else
                ' Undoes this card's counts and short-list entries. The timestamped ...All lines
                ' added above are kept.
                lUpdatedDocs -= j
                lNewDocs -= i
                sNewDocs = sNewPrev
                sUpdatedDocs = sUpdatedPrev
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Same rollback as a failed Save, plus the error text shown to the user.
            lUpdatedDocs -= j
            lNewDocs -= i
            sNewDocs = sNewPrev
            sUpdatedDocs = sUpdatedPrev
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Saves a batch of cards, stopping at the first failure. Builds a summary in sMessage,
    ''' releases the Notes objects and, on success, appends the action log to a daily file. An empty
    ''' array skips the loop (GetUpperBound gives -1) and reports success with zero counts.
    ''' </summary>
    Public Function Save_Cards(ByRef uLotusIn() As modDBs.LotusFields, ByRef sMessage As String) As Boolean

        Dim i As Integer
        Dim ok As Boolean
        Dim sLogData As String, sFileName As String

        'Check input data
        If IsNothing(uLotusIn) Then Return False

        'Create Lotus Notes session 
        Try
            ' The session is created through COM late binding. A failure here usually means the
            ' Notes client is missing or not configured, which the message explains.
            uLotusSession = CType(CreateObject("Lotus.NotesSession"), Domino.NotesSession)
        Catch ex As Exception
            sLogData = "При попытке использования COM-объекта Lotus Notes возникла ошибка!" & vbCrLf & vbCrLf
            sLogData &= "Описание ошибки: " & ex.Message & vbCrLf & vbCrLf
            sLogData &= "Возможные причины возникновения этой ошибки:" & vbCrLf
            sLogData &= "1) Lotus Notes не установлен на данном компьютере." & vbCrLf
            sLogData &= "2) Используется старая версия Lotus Notes (ниже 6.0)" & vbCrLf
            sLogData &= "3) Пользовательские параметры Lotus Notes не настроены." & vbCrLf
            MsgBox(sLogData, MsgBoxStyle.Exclamation)
            Return False
        End Try

        ' ProcessDocument's key lookup depends on this view being sorted by card code.
        ok = Initialize(sLotusServer, sLotusDBFile, "ImportExcelPartN")

        If Not ok Then Return False

        'Reset logs
        lNewDocs = 0
        ' Logs are cleared only after a successful login, so a failed login leaves the previous
        ' run's lists untouched.
        sNewDocs = Nothing
        sNewDocsAll = Nothing
        lUpdatedDocs = 0
        sUpdatedDocs = Nothing
        sUpdatedDocsAll = Nothing

        For i = 0 To uLotusIn.GetUpperBound(0)
            ok = ProcessDocument(uLotusIn(i))

            If Not ok Then Exit For
        Next

        ' The counts reflect only cards that were saved, because ProcessDocument rolls back its
        ' own entries on failure.
        sLogData = "Создано карточек: " & lNewDocs & ". "
        sLogData &= "Обновлено карточек: " & lUpdatedDocs & "." & vbCrLf
        If lNewDocs > 0 Then sLogData &= vbCrLf & "Перечень созданных карточек:" & vbCrLf & sNewDocs
        If lUpdatedDocs > 0 Then sLogData &= vbCrLf & "Перечень обновленных карточек:" & vbCrLf & sUpdatedDocs

        ' On failure the function returns before the log file is written, so nothing from this run
        ' reaches the file.
        If Not ok Then
            sLogData = "Внимание! При сохранении карточек в Lotus возникла ошибка. " & sLogData
            sMessage = sLogData

            'Release Lotus objects
            Release_Lotus()
            Return False
        Else
            sLogData = "Карточки успешно сохранены в Lotus. " & sLogData
            sMessage = sLogData
            Release_Lotus()
        End If

        'Save logs in file
        sLogData = sNewDocsAll & sUpdatedDocsAll
        ' Nothing was added or updated, so no file is created.
        If sLogData = Nothing Then Return True

        'If not Nothing
        sLogData &= vbCrLf

        'Create and open file
        sFileName = "Logs\" & Format(Date.Now, "yyyy.MM.dd") & " - JHL Data.log"

        Try
            ' "Logs" is relative to the current working directory, not to the executable's folder.
            If Not Directory.Exists("Logs") Then
                Directory.CreateDirectory("Logs")
            End If

            ' Appends to the file for the current day (name pattern "yyyy.MM.dd - JHL Data.log").
            ' Any write error is ignored and the save is still reported as successful.
            My.Computer.FileSystem.WriteAllText(sFileName, sLogData, True)
        Catch ex As Exception
        End Try

        Return True

    End Function

#End Region

#Region "Get Data"

    ''' <summary>
    ''' Selects which document field FindAny_Lotus_Table matches against. CodeOrName matches either
    ''' the code or the product name.
    ''' </summary>
    Public Enum LST
        CodeOrName = 0
        Code = 1
        Name = 2
        Producer = 3
        Supplier = 4
        Group = 5
        Discount = 6
    End Enum

    ''' <summary>
    ''' Fills uTable with matching cards. If sID names an existing document, only that card is
    ''' returned. Otherwise a formula search runs on the field chosen by uType. Returns True with
    ''' uTable set to Nothing when nothing matches, and False with Nothing when the session, login
    ''' or search fails.
    ''' </summary>
    Public Function FindAny_Lotus_Table(ByRef sQuery As String, ByVal uType As LST, ByRef sID As String, _
                                        ByRef uTable As DataTable) As Boolean

        Dim ok As Boolean, sBuf As String
        Dim nViews As Integer
        Dim uLotusDoc As Domino.NotesDocument
        Dim uLotusDocs As Domino.NotesDocumentCollection

        'Create Lotus Notes session 
        Try
            uLotusSession = CType(CreateObject("Lotus.NotesSession"), Domino.NotesSession)
        Catch ex As Exception
            sBuf = "При попытке использования COM-объекта Lotus Notes возникла ошибка!" & vbCrLf & vbCrLf
            sBuf &= "Описание ошибки: " & ex.Message & vbCrLf & vbCrLf
            sBuf &= "Возможные причины возникновения этой ошибки:" & vbCrLf
            sBuf &= "1) Lotus Notes не установлен на данном компьютере." & vbCrLf
            sBuf &= "2) Используется старая версия Lotus Notes (ниже 6.0)" & vbCrLf
            sBuf &= "3) Пользовательские параметры Lotus Notes не настроены." & vbCrLf
            MsgBox(sBuf, MsgBoxStyle.Exclamation)
            uTable = Nothing
            Return False
        End Try

        ' No view is needed, because both lookups below work on the database directly.
        ok = Initialize(sLotusServer, sLotusDBFile, Nothing)

        If Not ok Then
            Release_Lotus()
            uTable = Nothing
            Return False
        End If

        ' Column order must match the TC enum. Only "#" and "Предупреждение" are typed as Integer;
        ' the rest hold text.
        uTable = New DataTable
        uTable.Columns.Add("#")
        uTable.Columns(0).DataType = GetType(Integer)
        uTable.Columns.Add("Код")
        uTable.Columns.Add("Товарная группа")
        uTable.Columns.Add("Наименование")
        uTable.Columns.Add("Цена")
        uTable.Columns.Add("Производитель")
        uTable.Columns.Add("Группа скидки")
        uTable.Columns.Add("Вес")
        uTable.Columns.Add("Min на складе")
        uTable.Columns.Add("Единица измерения")
        uTable.Columns.Add("Штук в коробке")
        uTable.Columns.Add("Поставщик")
        uTable.Columns.Add("Примечание")
        uTable.Columns.Add("Старый код")
        uTable.Columns.Add("Код производителя")
        uTable.Columns.Add("Скидка")
        uTable.Columns.Add("Дата изменения")
        uTable.Columns.Add("Автор изменений")
        uTable.Columns.Add("ID документа")
        uTable.Columns.Add("Предупреждение", GetType(Integer))

        uLotusDocs = Nothing

        Try
            ' A direct ID lookup takes precedence. If no document has that ID, execution falls
            ' through to the text search.
            If sID <> Nothing Then
                uLotusDoc = uLotusDB.GetDocumentByID(sID)

                If Not IsNothing(uLotusDoc) Then
                    Dim sAuthor As Object, sWarning As String

                    ' Authors is an array, and its last element is shown as the author of the
                    ' latest change.
                    sAuthor = uLotusDoc.Authors

                    ' Older documents may lack iWarning, so "0" is used for them.
                    If uLotusDoc.HasItem("iWarning") Then
                        sWarning = uLotusDoc.GetFirstItem("iWarning").Text
                    Else
                        sWarning = "0"
                    End If

                    uTable.Rows.Add(1, uLotusDoc.GetFirstItem("PartN").Text, uLotusDoc.GetFirstItem("Gr").Text, _
                                    uLotusDoc.GetFirstItem("Product").Text, uLotusDoc.GetFirstItem("Price").Text, _
                                    uLotusDoc.GetFirstItem("FirmMnf").Text, uLotusDoc.GetFirstItem("SkMnf").Text, _
                                    uLotusDoc.GetFirstItem("Weight").Text, uLotusDoc.GetFirstItem("MinQty").Text, _
                                    uLotusDoc.GetFirstItem("Msr").Text, uLotusDoc.GetFirstItem("ItemBox").Text, _
                                    uLotusDoc.GetFirstItem("Firm").Text, uLotusDoc.GetFirstItem("Comment").Text, _
                                    uLotusDoc.GetFirstItem("PartN_Old").Text, _
                                    uLotusDoc.GetFirstItem("Manufacturer_Part_").Text, _
                                    uLotusDoc.GetFirstItem("Sk").Text, uLotusDoc.LastModified, _
                                    sAuthor(UBound(sAuthor)).ToString, uLotusDoc.NoteID, sWarning)

                    ' The session is released here because this branch returns before the common
                    ' cleanup at the end.
                    Release_Lotus()
                    Return True
                End If
            End If

            ' Backslashes and double quotes are escaped so the query text stays inside the
            ' formula's string literal. For example, a"b becomes a\"b.
            Dim sSafeQuery As String = Replace(Replace(sQuery, "\", "\\"), """", "\""")

            ' Only price-list documents are searched. The condition appended next is combined with
            ' it by "&" (logical AND in formula language).
            sBuf = "SELECT Form = ""Pricelist"" & "

            Select Case uType
                Case LST.CodeOrName
                    ' @Contains is case-sensitive and only the field is upper-cased, so matches
                    ' depend on sQuery also being upper case.
                    sBuf &= "(@Contains(@UpperCase(PartN); """ & sSafeQuery & """) | @Contains(@UpperCase(Product); """ & sSafeQuery & """))"
                Case LST.Code
                    sBuf &= "@Contains(@UpperCase(PartN); """ & sSafeQuery & """)"
                Case LST.Name
                    sBuf &= "@Contains(@UpperCase(Product); """ & sSafeQuery & """)"
                Case LST.Producer
                    sBuf &= "@Contains(@UpperCase(FirmMnf); """ & sSafeQuery & """)"
                Case LST.Supplier
                    sBuf &= "@Contains(@UpperCase(Firm); """ & sSafeQuery & """)"
                Case LST.Group
                    sBuf &= "@Contains(@UpperCase(Gr); """ & sSafeQuery & """)"
                Case LST.Discount
                    sBuf &= "@Contains(@UpperCase(SkMnf); """ & sSafeQuery & """)"
            End Select

            ' A maximum count of 0 means no limit, so every matching document is returned.
            uLotusDocs = uLotusDB.Search(sBuf, Nothing, 0)
            nViews = uLotusDocs.Count

        Catch ex As Exception
            uLotusDocs = Nothing
            uTable = Nothing
            Release_Lotus()
            Return False
        End Try

        Try
            ' Search rows are numbered from 0, while the single-ID result above is numbered 1.
            If nViews > 0 Then
                Dim i As Integer
                i = 0
                ' Progress is shown on frmAnalize's bar, so that form's bar must exist while this
                ' runs.
                frmAnalize.pgbTime.Maximum = nViews

                uLotusDoc = uLotusDocs.GetFirstDocument()
                While Not IsNothing(uLotusDoc)
                    Dim sAuthor As Object, sWarning As String

                    sAuthor = uLotusDoc.Authors

                    If uLotusDoc.HasItem("iWarning") Then
                        sWarning = uLotusDoc.GetFirstItem("iWarning").Text
                    Else
                        sWarning = "0"
                    End If

                    uTable.Rows.Add(i, uLotusDoc.GetFirstItem("PartN").Text, uLotusDoc.GetFirstItem("Gr").Text, _
                                    uLotusDoc.GetFirstItem("Product").Text, uLotusDoc.GetFirstItem("Price").Text, _
                                    uLotusDoc.GetFirstItem("FirmMnf").Text, uLotusDoc.GetFirstItem("SkMnf").Text, _
                                    uLotusDoc.GetFirstItem("Weight").Text, uLotusDoc.GetFirstItem("MinQty").Text, _
                                    uLotusDoc.GetFirstItem("Msr").Text, uLotusDoc.GetFirstItem("ItemBox").Text, _
                                    uLotusDoc.GetFirstItem("Firm").Text, uLotusDoc.GetFirstItem("Comment").Text, _
                                    uLotusDoc.GetFirstItem("PartN_Old").Text, _
                                    uLotusDoc.GetFirstItem("Manufacturer_Part_").Text, _
                                    uLotusDoc.GetFirstItem("Sk").Text, uLotusDoc.LastModified, _
                                    sAuthor(UBound(sAuthor)).ToString, uLotusDoc.NoteID, sWarning)
                    i += 1

                    uLotusDoc = uLotusDocs.GetNextDocument(uLotusDoc)

                    ' Keeps the UI responsive and lets the progress bar repaint during long result
                    ' sets.
                    Application.DoEvents()
                    frmAnalize.pgbTime.Value = i
                    frmAnalize.pgbTime.ProgressBar.Update()
                End While
            Else
                ' No matches gives Nothing with a True result, so callers must check uTable as
                ' well as the return value.
                uTable = Nothing
            End If

        Catch ex As Exception
            ' A failure while reading a document keeps the rows added so far, and the function
            ' still returns True.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

        uLotusDocs = Nothing
        Release_Lotus()

        Return True

    End Function

#End Region

#Region "Security Functions (Save / Restore File)"

    ''' <summary>
    ''' Encrypts the password with Windows DPAPI and writes it to the password file. Returns False
    ''' if encryption or writing fails.
    ''' </summary>
    Public Function Code_Save(ByRef sIn As String) As Boolean

        Dim mySecret() As Byte = {0, 0, 0, 0, 0, 0, 0, 0, 0}
        Dim myData_PT() As Byte
        Dim myData_CT() As Byte
        Dim i As Integer
        Dim ch() As Char

        'convert words to bytes (ANSI)
        ch = sIn.ToCharArray()
        ' One byte per character, using the ANSI code that Asc returns. Code_Restore reverses this
        ' with Chr, byte by byte.
        ReDim myData_PT(ch.GetUpperBound(0))
        For i = ch.GetLowerBound(0) To ch.GetUpperBound(0)
            myData_PT(i) = CByte(Microsoft.VisualBasic.Asc(ch(i)))
        Next i

        Try
            ' LocalMachine scope ties the data to this computer, not to the user, so any account
            ' on the same machine can unprotect it.
            myData_CT = ProtectedData.Protect(myData_PT, mySecret, DataProtectionScope.LocalMachine)

            'store password into file
            Dim intFile As Integer
            Dim sFile As String
            intFile = FreeFile()

            sFile = JHL_INI_PATH_LOTUS
            If Not File.Exists(sFile) Then
                sFile = JHL_INI_PATH
            End If

            ' Deleting first matters because Binary mode does not truncate an existing file, so a
            ' shorter new value would otherwise leave old trailing bytes. Delete does not fail
            ' when the file is missing.
            File.Delete(sFile)
            FileOpen(intFile, sFile, OpenMode.Binary)
            FilePut(intFile, myData_CT)
            FileClose(intFile)
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Reads the password file, decrypts it with DPAPI and rebuilds the text. sOut stays Nothing
    ''' and the result is False if the file cannot be read or decrypted.
    ''' </summary>
    Public Function Code_Restore(ByRef sOut As String) As Boolean

        Dim i As Integer
        Dim intFile As Integer
        Dim sFile As String
        Dim myData_CT() As Byte, myData_PT() As Byte
        Dim mySecret() As Byte

        sOut = Nothing

        sFile = JHL_INI_PATH_LOTUS
        If Not File.Exists(sFile) Then
            sFile = JHL_INI_PATH
        End If

        Try
            intFile = FreeFile()
            FileOpen(intFile, sFile, OpenMode.Binary, OpenAccess.Read)

            ' The buffer is sized to the whole file, so FileGet reads all of it as the protected
            ' blob.
            ReDim myData_CT(CInt(FileLen(sFile) - 1))

            FileGet(intFile, myData_CT)
            FileClose(intFile)
        Catch ex As Exception
            Return False
        End Try

        mySecret = {0, 0, 0, 0, 0, 0, 0, 0, 0}

        Try
            ' This fails for a file written on another machine or a damaged file, which sends
            ' Initialize on to the login dialog.
            myData_PT = ProtectedData.Unprotect(myData_CT, mySecret, DataProtectionScope.LocalMachine)
        Catch ex As Exception
            Return False
        End Try


        ' Each byte becomes one character through Chr, mirroring Code_Save's Asc conversion.
        For i = myData_PT.GetLowerBound(0) To myData_PT.GetUpperBound(0)
            sOut &= Chr(CInt(myData_PT(i)))
        Next

        Return True

    End Function

#End Region

#Region "Clear memory (garbage collection)"

    ''' <summary>
    ''' Drops all three Notes references and forces a collection, so the COM wrappers are finalized
    ''' and the Notes objects released before the next session is created.
    ''' </summary>
    Public Sub Release_Lotus()

        Try
            uLotusSession = Nothing
            uLotusDB = Nothing
            uLotusView = Nothing

            ' WaitForPendingFinalizers makes the release finish before this method returns.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

#End Region

End Module
