Imports MySql.Data.MySqlClient

Partial Public Class frmChartofAccounts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Other managed objects may be touched only when disposing is True. A False value
            ' means the call comes from the finalizer, where those objects may already be gone. A
            ' form that holds no container-held components leaves components as Nothing, which is
            ' why it is checked.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call sits in Finally so the window handle and the rest of the form are
            ' still released when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


End Class
