Option Explicit On
Option Strict Off

Module modCommon

#Region " Глобальные переменные "

    Public Const APP_ERROR = -2147220991
    Public bAllowExpertFeatures As Boolean = False  ' Все, что может обрушить Лотус!
    Public bLotusOn As Boolean = False
    Public sSystemDivider As String = "."           ' Разделитель дробной части (определяется системой)
    Public dDelta As Double = 70                    ' Отклонение от оптимального маршрута %

#End Region
#Region " Обновление "

    Public xUpdate As csUpdate      ' Информация обновления
    Public dLastUpdate As Date      ' Время последнего обновления
    Public iUpdatePeriod As Integer ' Период обновления (0 - ежедневно, 1 - еженедельно, 2 - ежемесячно)

    ''' <summary>
    ''' Информация об обновлении
    ''' </summary>
    Structure csUpdate
        Dim iVersion As Integer
        Dim sVersion As String
        Dim sLoader As String
        Dim sLink As String
        Dim sDesc As String
        Dim sError As String
    End Structure

#End Region
#Region " Подпрограммы "

    Public Const STR_WARNING = "Внимание!"

    ''' <summary>
    ''' Определяет желаемый системой в текущих региональных настройках разделитель
    ''' </summary>
    Public Sub GetSystemDivider()
        sSystemDivider = Mid(CStr(1.1), 2, 1)
    End Sub

    ''' <summary>
    ''' Заменяет символ разделителя в строке на символ, используемый в системе
    ''' </summary>
    ''' <param name="sInOut">Обрабатываемая строка</param>
    Public Sub ReplaceToSystemDivider(ByRef sInOut As String)
        If sSystemDivider = "." Then
            sInOut = Replace(sInOut, ",", sSystemDivider)
        Else
            sInOut = Replace(sInOut, ".", sSystemDivider)
        End If
    End Sub

    ''' <summary>
    ''' True when the server's version is later than this program's, compared part by part.
    ''' </summary>
    Public Function Is_Update_Newer() As Boolean
        Return xUpdate.sVersion <> Nothing AndAlso New Version(System.Windows.Forms.Application.ProductVersion) < New Version(xUpdate.sVersion.Trim())
    End Function

    ''' <summary>
    ''' Берет информацию об обновлении со своего сервера
    ''' </summary>
    ''' <param name="bMode">True - вызов открывает форму обновления</param>
    Public Sub Get_Info_Update(ByVal bMode As Boolean)
        Dim UpLoc = New Uri(My.Settings.UpdateUrl)
        Dim xtr As System.Xml.XmlTextReader = Nothing
        Try
            xtr = New Xml.XmlTextReader(UpLoc.AbsoluteUri)
            xtr.XmlResolver = Nothing
            xtr.WhitespaceHandling = Xml.WhitespaceHandling.None

            While xtr.Read
                If xtr.NodeType = Xml.XmlNodeType.Element Then
                    Select Case xtr.Name
                        Case "version"
                            xtr.Read()
                            xUpdate.sVersion = xtr.Value
                            xUpdate.iVersion = xtr.Value.Replace(".", "")
                        Case "loader"
                            xtr.Read()
                            xUpdate.sLoader = xtr.Value
                        Case "description"
                            xtr.Read()
                            xUpdate.sDesc = xtr.Value
                        Case "link"
                            xtr.Read()
                            xUpdate.sLink = xtr.Value
                    End Select
                End If
            End While
        Catch ex As Exception
            If Not xtr Is Nothing Then xtr.Close()
            xUpdate.sDesc = Nothing
            xUpdate.sError = ex.Message
        Finally
            If Not xtr Is Nothing Then xtr.Close()
        End Try

        Try
            If Is_Update_Newer() Then
                bMode = True
            End If
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try

        If bMode Then
            frmUpdate.ShowDialog(frmMDI)
        End If
    End Sub

#End Region

End Module
