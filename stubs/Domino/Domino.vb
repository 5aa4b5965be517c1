' Stand-in for the Lotus Notes back-end objects (ProgId "Lotus.NotesSession"): a database is an XML
' file of documents under the folder "notesdata" beside this library, named by server and file path.
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml

<ProgId("Lotus.NotesSession")>
Public Class NotesSession

    Private m_Initialized As Boolean

    ' notesdata\password.txt holds the password of the user's ID; its first line is compared.
    Public Sub Initialize(ByVal password As String)
        Dim passwordFile As String = Path.Combine(DataFolder(), "password.txt")
        If Not File.Exists(passwordFile) Then
            Throw New COMException("Password file not found: " & passwordFile)
        End If
        Dim expected As String = File.ReadAllText(passwordFile).Split(ControlChars.Lf)(0).TrimEnd(ControlChars.Cr)
        If password <> expected Then
            Throw New COMException("Wrong Password")
        End If
        m_Initialized = True
    End Sub

    ' Returns Nothing when the database file is not there (the program does not ask to create it).
    Public Function GetDatabase(ByVal server As String, ByVal dbFile As String, ByVal createOnFail As Boolean) As NotesDatabase
        If Not m_Initialized Then
            Throw New COMException("Notes session is not initialized")
        End If

        Dim fileName As String = DatabaseFile(server, dbFile)
        If Not File.Exists(fileName) Then Return Nothing
        Return New NotesDatabase(fileName)
    End Function

    Friend Shared Function DataFolder() As String
        Return Path.Combine(Path.GetDirectoryName(GetType(NotesSession).Assembly.Location), "notesdata")
    End Function

    ' notesdata\<server>\<path>, the path's "\" parts being folders; a local (empty) server leaves
    ' out its folder, and a rooted path is taken as it is.
    Private Shared Function DatabaseFile(ByVal server As String, ByVal dbFile As String) As String
        If Path.IsPathRooted(dbFile) Then Return dbFile

        Dim fileName As String = DataFolder()
        If Not String.IsNullOrEmpty(server) Then
            fileName = Path.Combine(fileName, server)
        End If
        For Each part As String In dbFile.Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
            fileName = Path.Combine(fileName, part)
        Next
        Return fileName
    End Function

End Class

' The documents are read from the file when the database is opened; each Save writes the file.
Public Class NotesDatabase

    Private ReadOnly m_File As String
    Private ReadOnly m_Xml As New XmlDocument()

    Friend Sub New(ByVal fileName As String)
        m_File = fileName
        m_Xml.Load(fileName)
    End Sub

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return True
        End Get
    End Property

    ' The one view the program uses: the price-list cards by their code (item PartN).
    Public Function GetView(ByVal viewName As String) As NotesView
        If String.Equals(viewName, "ImportExcelPartN", StringComparison.OrdinalIgnoreCase) Then
            Return New NotesView(Me, "Pricelist", "PartN")
        End If
        Return Nothing
    End Function

    Public Function GetDocumentByID(ByVal noteID As String) As NotesDocument
        For Each element As XmlElement In m_Xml.DocumentElement.SelectNodes("document")
            If String.Equals(element.GetAttribute("noteid"), noteID, StringComparison.OrdinalIgnoreCase) Then
                Return New NotesDocument(Me, element)
            End If
        Next
        Return Nothing
    End Function

    ' The new document is written to the database by its Save.
    Public Function CreateDocument() As NotesDocument
        Return New NotesDocument(Me)
    End Function

    ' All documents that match the selection formula (see Formula); the program passes no date and
    ' no maximum.
    Public Function Search(ByVal formula As String, ByVal dateTime As Object, ByVal maxDocs As Integer) As NotesDocumentCollection
        Dim selects As Func(Of NotesDocument, Boolean) = Domino.Formula.Compile(formula)
        Return New NotesDocumentCollection(AllDocuments().FindAll(Function(doc) selects(doc)))
    End Function

    Friend Function AllDocuments() As List(Of NotesDocument)
        Dim docs As New List(Of NotesDocument)
        For Each element As XmlElement In m_Xml.DocumentElement.SelectNodes("document")
            docs.Add(New NotesDocument(Me, element))
        Next
        Return docs
    End Function

    ' Writes the document into the file, giving it the next note ID if it has none yet.
    Friend Function Store(ByVal doc As NotesDocument) As String
        Dim root As XmlElement = m_Xml.DocumentElement
        Dim noteID As String = doc.NoteID
        Dim old As XmlElement = Nothing

        If noteID = "" Then
            Dim nextID As Integer = Integer.Parse(root.GetAttribute("nextid"), CultureInfo.InvariantCulture)
            noteID = nextID.ToString("X", CultureInfo.InvariantCulture)
            root.SetAttribute("nextid", (nextID + 1).ToString(CultureInfo.InvariantCulture))
        Else
            old = CType(root.SelectSingleNode("document[@noteid='" & noteID & "']"), XmlElement)
        End If

        Dim element As XmlElement = m_Xml.CreateElement("document")
        element.SetAttribute("noteid", noteID)
        element.SetAttribute("modified", doc.LastModified.ToString("o", CultureInfo.InvariantCulture))
        For Each author As String In doc.Authors
            element.AppendChild(m_Xml.CreateElement("author")).InnerText = author
        Next
        For Each item As NotesItem In doc.Items
            Dim itemElement As XmlElement = m_Xml.CreateElement("item")
            itemElement.SetAttribute("name", item.Name)
            If TypeOf item.Value Is Double Then
                itemElement.SetAttribute("type", "number")
                itemElement.SetAttribute("value", DirectCast(item.Value, Double).ToString("R", CultureInfo.InvariantCulture))
            Else
                itemElement.SetAttribute("type", "text")
                itemElement.SetAttribute("value", CStr(item.Value))
            End If
            element.AppendChild(itemElement)
        Next

        If old Is Nothing Then
            root.AppendChild(element)
        Else
            root.ReplaceChild(element, old)
        End If
        m_Xml.Save(m_File)
        Return noteID
    End Function

End Class

' A view of the documents of one form, keyed by one item. Its index is built when the view
' is opened and again by Refresh, as a Notes view index is.
Public Class NotesView

    Private ReadOnly m_Database As NotesDatabase
    Private ReadOnly m_Form As String
    Private ReadOnly m_KeyItem As String
    Private ReadOnly m_Keys As New List(Of KeyValuePair(Of String, String))

    Friend Sub New(ByVal db As NotesDatabase, ByVal form As String, ByVal keyItem As String)
        m_Database = db
        m_Form = form
        m_KeyItem = keyItem
        Refresh()
    End Sub

    Public Sub Refresh()
        m_Keys.Clear()
        For Each doc As NotesDocument In m_Database.AllDocuments()
            If doc.ItemText("Form") = m_Form Then
                m_Keys.Add(New KeyValuePair(Of String, String)(doc.ItemText(m_KeyItem), doc.NoteID))
            End If
        Next
    End Sub

    ' The first document whose key equals the given one, letter case aside (the program asks for an
    ' exact match); Nothing if there is none.
    Public Function GetDocumentByKey(ByVal key As String, ByVal exactMatch As Boolean) As NotesDocument
        For Each entry As KeyValuePair(Of String, String) In m_Keys
            If String.Equals(entry.Key, key, StringComparison.CurrentCultureIgnoreCase) Then
                Return m_Database.GetDocumentByID(entry.Value)
            End If
        Next
        Return Nothing
    End Function

End Class

Public Class NotesDocumentCollection

    Private ReadOnly m_Docs As List(Of NotesDocument)

    Friend Sub New(ByVal docs As List(Of NotesDocument))
        m_Docs = docs
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return m_Docs.Count
        End Get
    End Property

    Public Function GetFirstDocument() As NotesDocument
        If m_Docs.Count = 0 Then Return Nothing
        Return m_Docs(0)
    End Function

    Public Function GetNextDocument(ByVal doc As NotesDocument) As NotesDocument
        Dim index As Integer = m_Docs.IndexOf(doc)
        If index < 0 OrElse index + 1 >= m_Docs.Count Then Return Nothing
        Return m_Docs(index + 1)
    End Function

End Class

' A copy of a stored document (or a new one); changes reach the file only through Save.
Public Class NotesDocument

    Private ReadOnly m_Database As NotesDatabase
    Private m_NoteID As String = ""
    Private m_LastModified As Date
    Private ReadOnly m_Authors As New List(Of String)
    Friend ReadOnly Items As New List(Of NotesItem)

    Friend Sub New(ByVal db As NotesDatabase)
        m_Database = db
    End Sub

    Friend Sub New(ByVal db As NotesDatabase, ByVal element As XmlElement)
        m_Database = db
        m_NoteID = element.GetAttribute("noteid")
        m_LastModified = Date.Parse(element.GetAttribute("modified"), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
        For Each author As XmlElement In element.SelectNodes("author")
            m_Authors.Add(author.InnerText)
        Next
        For Each itemElement As XmlElement In element.SelectNodes("item")
            Dim value As Object = itemElement.GetAttribute("value")
            If itemElement.GetAttribute("type") = "number" Then
                value = Double.Parse(itemElement.GetAttribute("value"), CultureInfo.InvariantCulture)
            End If
            Items.Add(New NotesItem(itemElement.GetAttribute("name"), value))
        Next
    End Sub

    ' Adds an item, even when one of that name is already there.
    Public Function AppendItemValue(ByVal itemName As String, ByVal value As Object) As NotesItem
        Dim item As New NotesItem(itemName, ItemValue(value))
        Items.Add(item)
        Return item
    End Function

    ' Puts one item in place of all the items of that name.
    Public Function ReplaceItemValue(ByVal itemName As String, ByVal value As Object) As NotesItem
        Items.RemoveAll(Function(i) String.Equals(i.Name, itemName, StringComparison.OrdinalIgnoreCase))
        Return AppendItemValue(itemName, value)
    End Function

    Public Function HasItem(ByVal itemName As String) As Boolean
        Return GetFirstItem(itemName) IsNot Nothing
    End Function

    Public Function GetFirstItem(ByVal itemName As String) As NotesItem
        Return Items.Find(Function(i) String.Equals(i.Name, itemName, StringComparison.OrdinalIgnoreCase))
    End Function

    ' Stamps the time and the saving user, then writes the document into its database. Response
    ' documents and read marks are not kept, so createResponse and markRead change nothing.
    Public Function Save(ByVal force As Boolean, ByVal createResponse As Boolean, ByVal markRead As Boolean) As Boolean
        m_LastModified = Date.Now
        m_Authors.Remove(Environment.UserName)
        m_Authors.Add(Environment.UserName)
        m_NoteID = m_Database.Store(Me)
        Return True
    End Function

    ' The names of those who saved the document, the last one last.
    Public ReadOnly Property Authors As String()
        Get
            Return m_Authors.ToArray()
        End Get
    End Property

    Public ReadOnly Property LastModified As Date
        Get
            Return m_LastModified
        End Get
    End Property

    ' Empty until the first Save.
    Public ReadOnly Property NoteID As String
        Get
            Return m_NoteID
        End Get
    End Property

    ' The text of the first item of that name, "" if there is none (as in a formula).
    Friend Function ItemText(ByVal itemName As String) As String
        Dim item As NotesItem = GetFirstItem(itemName)
        If item Is Nothing Then Return ""
        Return item.Text
    End Function

    ' Numbers are kept as Double, everything else as text.
    Private Shared Function ItemValue(ByVal value As Object) As Object
        If TypeOf value Is Double OrElse TypeOf value Is Integer Then
            Return Convert.ToDouble(value)
        End If
        If value Is Nothing Then Return ""
        Return value.ToString()
    End Function

End Class

Public Class NotesItem

    Friend ReadOnly Name As String
    Friend ReadOnly Value As Object

    Friend Sub New(ByVal itemName As String, ByVal itemValue As Object)
        Name = itemName
        Value = itemValue
    End Sub

    ' Numbers are written in the current culture, as CDbl reads them back.
    Public ReadOnly Property Text As String
        Get
            Return Convert.ToString(Value, CultureInfo.CurrentCulture)
        End Get
    End Property

End Class

' The selection formulas of NotesDatabase.Search: SELECT, then conditions joined by & and | (taken
' left to right), parentheses, Item = "text", @Contains(text; text) and @UpperCase(text); a string
' is in double quotes, with \ before a " or \ inside it. Anything else is an error.
Friend Class Formula

    Private ReadOnly m_Text As String
    Private m_Pos As Integer

    Private Sub New(ByVal text As String)
        m_Text = text
    End Sub

    Friend Shared Function Compile(ByVal text As String) As Func(Of NotesDocument, Boolean)
        Dim f As New Formula(text)
        If Not String.Equals(f.ReadName(), "SELECT", StringComparison.OrdinalIgnoreCase) Then
            Throw f.Fail("SELECT expected")
        End If
        Dim condition As Func(Of NotesDocument, Object) = f.ParseCondition()
        f.SkipSpaces()
        If f.m_Pos < f.m_Text.Length Then Throw f.Fail("unexpected text")
        Return Function(doc) CBool(condition(doc))
    End Function

    Private Function ParseCondition() As Func(Of NotesDocument, Object)
        Dim left As Func(Of NotesDocument, Object) = ParseComparison()
        Do
            SkipSpaces()
            If m_Pos >= m_Text.Length Then Return left
            Dim op As Char = m_Text(m_Pos)
            If op <> "&"c AndAlso op <> "|"c Then Return left
            m_Pos += 1
            Dim l As Func(Of NotesDocument, Object) = left
            Dim r As Func(Of NotesDocument, Object) = ParseComparison()
            If op = "&"c Then
                left = Function(doc) CBool(l(doc)) AndAlso CBool(r(doc))
            Else
                left = Function(doc) CBool(l(doc)) OrElse CBool(r(doc))
            End If
        Loop
    End Function

    Private Function ParseComparison() As Func(Of NotesDocument, Object)
        Dim left As Func(Of NotesDocument, Object) = ParseValue()
        SkipSpaces()
        If m_Pos < m_Text.Length AndAlso m_Text(m_Pos) = "="c Then
            m_Pos += 1
            Dim right As Func(Of NotesDocument, Object) = ParseValue()
            Return Function(doc) CStr(left(doc)) = CStr(right(doc))
        End If
        Return left
    End Function

    Private Function ParseValue() As Func(Of NotesDocument, Object)
        SkipSpaces()
        If m_Pos >= m_Text.Length Then Throw Fail("value expected")

        Select Case m_Text(m_Pos)
            Case "("c
                m_Pos += 1
                Dim inner As Func(Of NotesDocument, Object) = ParseCondition()
                Expect(")"c)
                Return inner

            Case """"c
                Dim literal As String = ReadString()
                Return Function(doc) literal

            Case "@"c
                m_Pos += 1
                Dim name As String = ReadName()
                Expect("("c)
                Dim first As Func(Of NotesDocument, Object) = ParseCondition()
                If String.Equals(name, "UpperCase", StringComparison.OrdinalIgnoreCase) Then
                    Expect(")"c)
                    Return Function(doc) CStr(first(doc)).ToUpper()
                ElseIf String.Equals(name, "Contains", StringComparison.OrdinalIgnoreCase) Then
                    Expect(";"c)
                    Dim second As Func(Of NotesDocument, Object) = ParseCondition()
                    Expect(")"c)
                    Return Function(doc) CStr(first(doc)).Contains(CStr(second(doc)))
                End If
                Throw Fail("unknown function @" & name)
        End Select

        Dim itemName As String = ReadName()
        Return Function(doc) doc.ItemText(itemName)
    End Function

    Private Function ReadString() As String
        Dim text As New System.Text.StringBuilder()
        m_Pos += 1
        While m_Pos < m_Text.Length AndAlso m_Text(m_Pos) <> """"c
            If m_Text(m_Pos) = "\"c AndAlso m_Pos + 1 < m_Text.Length Then m_Pos += 1
            text.Append(m_Text(m_Pos))
            m_Pos += 1
        End While
        If m_Pos >= m_Text.Length Then Throw Fail("closing quote expected")
        m_Pos += 1
        Return text.ToString()
    End Function

    Private Function ReadName() As String
        SkipSpaces()
        Dim start As Integer = m_Pos
        While m_Pos < m_Text.Length AndAlso (Char.IsLetterOrDigit(m_Text(m_Pos)) OrElse m_Text(m_Pos) = "_"c OrElse m_Text(m_Pos) = "$"c)
            m_Pos += 1
        End While
        If m_Pos = start Then Throw Fail("name expected")
        Return m_Text.Substring(start, m_Pos - start)
    End Function

    Private Sub Expect(ByVal c As Char)
        SkipSpaces()
        If m_Pos >= m_Text.Length OrElse m_Text(m_Pos) <> c Then Throw Fail("""" & c & """ expected")
        m_Pos += 1
    End Sub

    Private Sub SkipSpaces()
        While m_Pos < m_Text.Length AndAlso Char.IsWhiteSpace(m_Text(m_Pos))
            m_Pos += 1
        End While
    End Sub

    Private Function Fail(ByVal message As String) As Exception
        Return New COMException("Formula error: " & message & " at position " & (m_Pos + 1).ToString() & " of: " & m_Text)
    End Function

End Class
