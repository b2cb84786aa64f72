' The designer half of a partial Windows Forms class. It declares the form's controls as
' WithEvents fields, so that Handles clauses can bind event handlers to them, and it releases the
' designer's component container when the form is disposed.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.OleDb
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The clear buttons here start at 5 and run through 10. Each one is a separate field rather
    ''' than an element of an array, so code reaches each button by its own name.
    ''' </summary>
    Friend WithEvents ButtonNetClear5 As System.Windows.Forms.Button
    Friend WithEvents ButtonNetClear6 As System.Windows.Forms.Button
    Friend WithEvents ButtonNetClear7 As System.Windows.Forms.Button
    Friend WithEvents ButtonNetClear8 As System.Windows.Forms.Button
    Friend WithEvents ButtonNetClear9 As System.Windows.Forms.Button
    Friend WithEvents ButtonNetClear10 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form's own cleanup still runs even if disposing
        ' the component container throws.
        Try
            ' The container is released only on an explicit Dispose, where disposing is True. The
            ' Nothing check skips the call when no container was ever assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
