Imports System.IO
Imports System.Net

''' <summary>
''' Offers and runs a program update described by xUpdate. On load the form checks that the link,
''' loader name and description exist and asks Is_Update_Newer whether to enable the button. The
''' click starts an async download into the user's application data folder, progress events move the
''' bar, and the completion handler checks the file and then exits the application and launches it.
''' sFile is shared between the click and completion handlers.
''' </summary>
Public Class frmUpdate

    ''' <summary>
    ''' Set by the click handler and read later by xCompleted to find the downloaded file.
    ''' </summary>
    Private sFile As String = Nothing

    Const ERROR_CON As String = "В процессе обновления произошла ошибка!"

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim Client As WebClient
        Try
            Client = New WebClient

            AddHandler Client.DownloadFileCompleted, AddressOf xCompleted
            AddHandler Client.DownloadProgressChanged, AddressOf xProgressChanged

            sFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' The folder path may lack a trailing separator, so one is added before the file name
            ' is appended.
            If Not Strings.Right(sFile, 1) = "\" Then
                sFile = sFile & "\"
            End If
            ' Only the file name part of sLoader is kept, so the file always lands directly in the
            ' application data folder.
            sFile = sFile & Path.GetFileName(xUpdate.sLoader)
            Client.DownloadFileAsync(New Uri(xUpdate.sLink), sFile)
        Catch ex As Exception
            txtDesc.Text = ex.Message
        End Try
    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In VB, comparing a string to Nothing is also true for an empty string, and Or evaluates
        ' all three tests.
        If xUpdate.sLink = Nothing Or xUpdate.sLoader = Nothing Or xUpdate.sDesc = Nothing Then
            lblTitle.Text = "Обновления недоступны!"
            txtDesc.Text = "В процессе обновления произошла ошибка!. " & xUpdate.sError
            cmdUpdate.Enabled = False
        Else
            If Is_Update_Newer() Then
                lblTitle.Text = "Доступно обновление для " & Application.ProductName & "!"
                txtDesc.Text = xUpdate.sDesc
                cmdUpdate.Enabled = True
            Else
                lblTitle.Text = "Обновление не требуется!"
                txtDesc.Text = "У вас установлена самая последняя версия программы."
                cmdUpdate.Enabled = False
            End If
        End If
        ' Puts the caret at the start so none of the new text appears selected.
        txtDesc.SelectionStart = 0
        txtDesc.SelectionLength = 0
    End Sub

    Private Sub xCompleted(ByVal sender As Object, ByVal e As Object)
        Try
            ' A failed cast throws and ends in the Catch below, which reports a damaged file.
            Dim xArgs As System.ComponentModel.AsyncCompletedEventArgs = DirectCast(e, System.ComponentModel.AsyncCompletedEventArgs)
            If xArgs.Error IsNot Nothing OrElse xArgs.Cancelled Then
                txtDesc.Text = ERROR_CON
                Exit Sub
            End If
            If File.Exists(sFile) Then
                ' An empty file is treated as a failed download rather than launched.
                If FileLen(sFile) > 0 Then
                    ' Application.Exit only asks the forms to close and then returns, so
                    ' Process.Start below still runs.
                    Application.Exit()
                    System.GC.Collect()
                    System.GC.WaitForPendingFinalizers()
                    Process.Start(sFile)
                Else
                    txtDesc.Text = "В процессе обновления произошла ошибка! Установочный файл поврежден."
                End If
            Else
                txtDesc.Text = ERROR_CON
            End If
        Catch ex As Exception
            txtDesc.Text = "В процессе обновления произошла ошибка! Установочный файл поврежден."
        End Try
    End Sub

    Private Sub xProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        pgbUpdate.Value = e.ProgressPercentage
    End Sub
End Class
