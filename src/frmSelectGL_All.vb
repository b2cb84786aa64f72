''' <summary>
''' GL account picker over every detailed account of the project (subsidiary or not).
''' </summary>
Public Class frmSelectGL_All
    Inherits frmSelectGL

    Public Sub New()
        MyBase.New()
        Me.Text = "Select GL Account - All"
        LabelTitle.Text = Me.Text
    End Sub

End Class
