Friend Class frmDesc

    ''' <summary>
    ''' Only designer setup runs here; rtbDesc starts with empty text.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
