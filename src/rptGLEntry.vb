''' <summary>
''' On load, the viewer is allowed external images, then renders the report.
''' </summary>
Public Class rptGLEntry

    Private Sub rptGLEntry_Load(sender As Object, e As EventArgs) Handles Me.Load
        rv.LocalReport.EnableExternalImages = True

        rv.RefreshReport()
    End Sub
End Class
