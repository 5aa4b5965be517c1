' Fills the About window from the application's assembly information when it loads, closes the
' window on OK, and opens a licence file from the link label.
Imports System.IO
Imports System.Reflection

Partial Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Задать название приложения
        Dim ApplicationTitle As String
        ' An empty Title attribute falls back to the assembly name without its extension, so the
        ' caption still shows a name.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = ApplicationTitle

        ' Инициализирование текста форматированием
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Версия программы: {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub lnkL_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkL.LinkClicked
        ' The relative path is resolved against the current working directory, and the link does
        ' nothing when the file is missing there.
        Dim pth As String = "License.txt"
        If File.Exists(pth) = True Then
            Process.Start(pth)
        End If
    End Sub
End Class
