''' <summary>
''' GL account picker over the accounts of the project the caller passes in project_id_pass (consolidated setups).
''' </summary>
Public Class frmSelectGL_All_PerProject
    Inherits frmSelectGL

    Private pass_project_id As Object

    Public WriteOnly Property project_id_pass() As Object
        Set(ByVal value As Object)
            pass_project_id = value
        End Set
    End Property

    Protected Overrides Function Project_Select() As Object
        Return pass_project_id
    End Function

End Class
