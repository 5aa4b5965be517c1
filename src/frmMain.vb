<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

#Region " Declarations "

    '========================================= Общие члены класса =========================================
    Public iClassIndex As Integer = 0
    ''' <summary>
    ''' Starts as False until code sets it.
    ''' </summary>
    Private bCodeSuccess As Boolean
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until assigned or ReDim'd; check before reading
    ''' Length.
    ''' </summary>
    Private uLotusArray() As LotusFields
    Private uIUFields As LotusFields

    '========================================= Рисунки ====================================================
    Private Const IMAGES_PATH As String = "Images/"                                ' Папка с картинками
    ''' <summary>
    ''' VB bounds are upper indexes: (2) gives three slots, 0 to 2, and (1) gives two. A change in
    ''' the number of picture states must change these bounds too.
    ''' </summary>
    Private imgTABLow(2) As Image
    Private imgTABDesign(2) As Image
    Private imgTABTop(2) As Image
    Private imgTABParts(2) As Image
    ''' <summary>
    ''' These three tab images hold only two states, unlike the three above.
    ''' </summary>
    Private imgTABDB(1) As Image
    Private imgTABUnit(1) As Image
    Private imgTABClima(1) As Image
    Private imgArrowL(2) As Image
    Private imgArrowR(2) As Image
    Private imgEmpty As Image                                                      ' Пустая картинка
    Private iPixIndex As Integer                                                   ' Права и левая стрелки
    Private Const NO_INFO As String = "Нажмите 'Поиск' для формирования информации"     ' Константа для вывода в НТМЛ
#End Region

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs, so any setup that touches them must
    ''' come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма (переопределяет метод Dispose) для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container may be Nothing when the designer added no components. When
        ' disposing is False, the call comes from the finalizer, and managed objects must not be
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This must run in both cases so the base form releases its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
