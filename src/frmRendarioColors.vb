Friend Class frmRendarioColors

    ''' <summary>
    ''' Only designer setup runs here; lblPage starts as "1 из 7".
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
