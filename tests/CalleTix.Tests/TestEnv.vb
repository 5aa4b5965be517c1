''' <summary>
''' What the program's start (frmMDI_Load, the README's start command) gives every window: the
''' program's folder as the current one and the price database open.
''' </summary>
Module TestEnv
    Private bReady As Boolean

    Public Sub Start()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        If Not bReady Then
            modDBs.connection.Open()
            bReady = True
        End If
        modCommon.dDelta = 50
    End Sub

    ''' <summary>Runs a form's Private event handler, as the click on its control does.</summary>
    Public Sub Raise(ByVal uForm As Object, ByVal sHandler As String, ByVal e As EventArgs)
        uForm.GetType().GetMethod(sHandler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
            .Invoke(uForm, New Object() {Nothing, e})
    End Sub

    ''' <summary>frmMain showing the given tab and its first model with the default selection.</summary>
    Public Function MainOn(ByVal iGroup As Integer) As frmMain
        Start()
        Dim f As New frmMain
        f.Show()
        f.Load_Group(iGroup)
        Application.DoEvents()
        Return f
    End Function

    Public Function Find(ByVal f As frmMain) As String
        f.cmdFind.PerformClick()
        Application.DoEvents()
        Return f.webMain.DocumentText
    End Function

    ''' <summary>The value in the result table's row with the given heading.</summary>
    Public Function Cell(ByVal sPage As String, ByVal sHeading As String) As String
        Return Text.RegularExpressions.Regex.Match(sPage, "<b>" & sHeading & "</b></td><td>([^<]*)<").Groups(1).Value
    End Function
End Module
