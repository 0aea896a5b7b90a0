Partial Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Read by the Load handler to build the about image path, so set it before the form is shown.
    ''' </summary>
    Public path_main As String

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = New Bitmap(path_main & "/images/about.gif")
        ' The version shown is that of the assembly containing this form.
        Label1.Text = "allSoccer " & Me.GetType().Assembly.GetName().Version.ToString()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Me.Close()
    End Sub

End Class
