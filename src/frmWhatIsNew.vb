''' <summary>
''' Loads the plain-text "What's New.txt" from the application's base folder into a rich text box on
''' load.
''' </summary>
Public Class frmWhatIsNew

    Private Sub frmWhatIsNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sFile As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "What's New.txt")
        rtbDesc.LoadFile(sFile, RichTextBoxStreamType.PlainText)

    End Sub

End Class
