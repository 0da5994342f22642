Public Class FrmAbout
    ''' <summary>
    ''' The title and version come from the assembly information of the program.
    ''' </summary>
    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        LblTitle.Text = My.Application.Info.Title
        LblVersion.Text = "Version " & My.Application.Info.Version.ToString
    End Sub

    Private Sub BntClose_Click(sender As Object, e As EventArgs) Handles BntClose.Click
        Me.Close()
    End Sub
End Class
