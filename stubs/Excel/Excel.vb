' Stand-in for Excel's automation object (ProgId "Excel.Application"): workbooks of one sheet each,
' whose cells are shown in a window with a grid while the application is Visible.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

<ProgId("Excel.Application")>
Public Class Application

    Private ReadOnly m_Workbooks As Workbooks
    Private m_Window As Form
    Private m_Visible As Boolean

    Public Sub New()
        m_Workbooks = New Workbooks(Me)
    End Sub

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return m_Workbooks
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
            If m_Visible Then
                ShowWindow()
            End If
        End Set
    End Property

    ' Shows the window with the first sheet of the last workbook added.
    Friend Sub ShowWindow()
        If m_Window Is Nothing OrElse m_Window.IsDisposed Then
            m_Window = New Form()
            m_Window.Text = "Excel"
            m_Window.Size = New System.Drawing.Size(900, 600)
        End If

        m_Window.Controls.Clear()
        If m_Workbooks.Count > 0 Then
            Dim book As Workbook = m_Workbooks.Item(m_Workbooks.Count)
            m_Window.Text = book.Name & " - Excel"
            m_Window.Controls.Add(book.Worksheets.Item(1).Grid)
        End If
        m_Window.Show()
    End Sub

End Class

Public Class Workbooks

    Private ReadOnly m_Application As Application
    Private ReadOnly m_Books As New List(Of Workbook)

    Friend Sub New(ByVal app As Application)
        m_Application = app
    End Sub

    Public Function Add() As Workbook
        Dim book As New Workbook("Книга" & (m_Books.Count + 1).ToString())
        m_Books.Add(book)
        If m_Application.Visible Then
            m_Application.ShowWindow()
        End If
        Return book
    End Function

    ' Items are counted from 1.
    Public ReadOnly Property Item(ByVal index As Integer) As Workbook
        Get
            Return m_Books(index - 1)
        End Get
    End Property

    Friend ReadOnly Property Count As Integer
        Get
            Return m_Books.Count
        End Get
    End Property

End Class

Public Class Workbook

    Private ReadOnly m_Worksheets As New Worksheets()

    Friend ReadOnly Name As String

    Friend Sub New(ByVal bookName As String)
        Name = bookName
        m_Worksheets.Add(New Worksheet())
    End Sub

    Public ReadOnly Property Worksheets As Worksheets
        Get
            Return m_Worksheets
        End Get
    End Property

End Class

Public Class Worksheets

    Private ReadOnly m_Sheets As New List(Of Worksheet)

    ' Items are counted from 1.
    Public ReadOnly Property Item(ByVal index As Integer) As Worksheet
        Get
            Return m_Sheets(index - 1)
        End Get
    End Property

    Friend Sub Add(ByVal sheet As Worksheet)
        m_Sheets.Add(sheet)
    End Sub

End Class

' The cells of a sheet live in its grid, which grows as cells are written.
Public Class Worksheet

    Friend ReadOnly Grid As New DataGridView()

    Friend Sub New()
        Grid.Dock = DockStyle.Fill
        Grid.AllowUserToAddRows = False
        Grid.RowHeadersWidth = 50
    End Sub

    ' Sheet.Cells(row, column) is read by the late binder as Cells, then the default Item(row, column).
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 0, 0)
        End Get
    End Property

    Friend Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        While Grid.ColumnCount < column
            Dim col As New DataGridViewTextBoxColumn()
            col.HeaderText = ColumnLetters(Grid.ColumnCount + 1)
            col.ValueType = GetType(Object)
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            Grid.Columns.Add(col)
        End While
        While Grid.RowCount < row
            Dim index As Integer = Grid.Rows.Add()
            Grid.Rows(index).HeaderCell.Value = (index + 1).ToString()
        End While
        Grid(column - 1, row - 1).Value = value
    End Sub

    Private Shared Function ColumnLetters(ByVal column As Integer) As String
        Dim letters As String = ""
        While column > 0
            letters = ChrW(AscW("A"c) + (column - 1) Mod 26) & letters
            column = (column - 1) \ 26
        End While
        Return letters
    End Function

End Class

' A cell, a column, or the whole sheet: a row or column of 0 stands for all of them.
Public Class Range

    Private ReadOnly m_Sheet As Worksheet
    Private ReadOnly m_Row As Integer
    Private ReadOnly m_Column As Integer

    Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
        m_Sheet = sheet
        m_Row = row
        m_Column = column
    End Sub

    Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Range
        Get
            Return New Range(m_Sheet, row, column)
        End Get
    End Property

    ' The value of a single cell.
    Public WriteOnly Property Value As Object
        Set(ByVal value As Object)
            m_Sheet.SetValue(m_Row, m_Column, value)
        End Set
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return New Range(m_Sheet, 0, m_Column)
        End Get
    End Property

    ' Widens or narrows the columns of the sheet to fit their contents (the program fits them all).
    Public Sub AutoFit()
        m_Sheet.Grid.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

End Class
