' Posts, unposts or deletes the loaded dividend document after a Yes/No confirmation, saving each
' change by committing myBindingSourceTran and passing the first table of myDataSetTran to
' myAdapterTran. Any exception is caught and shown in a message box. Small helpers turn the
' computation and posting group boxes on and off.
Imports MySql.Data.MySqlClient
Partial Public Class frmDividendComputation
    Inherits System.Windows.Forms.Form

    Private Sub PostDividend()
        Try
            If CheckBoxPosted.Checked = True Then
                If MsgBox("Do you want to UNPOST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = False
                    ' EndEdit commits pending bound edits into the table before the adapter writes
                    ' it.
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    ' If Update throws, this refresh and the message are skipped, but the checkbox
                    ' keeps its flipped value.
                    Posted_ButtonStatus()
                    MsgBox("Dividend UN-Posted", MsgBoxStyle.Information)
                Else
                    Exit Sub
                End If
            Else
                If MsgBox("Do you want to POST this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    CheckBoxPosted.Checked = True
                    myBindingSourceTran.EndEdit()
                    myAdapterTran.Update(myDataSetTran.Tables(0))
                    Posted_ButtonStatus()
                    MsgBox("Dividend Posted", MsgBoxStyle.Information)
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub
    Private Sub ButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelete.Click
        Try
            ' Deletion is refused without a prompt when the document is posted or IDTran is zero.
            If CheckBoxPosted.Checked = True Then Exit Sub
            If IDTran = 0 Then Exit Sub
            If MsgBox("Do you want to DELETE this document?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                ' The number comes from the table's first row and is read before removal, because
                ' a deleted DataRow's current values can no longer be read.
                Dim code As String = myDataSetTran.Tables(0).Rows(0).Item("iddoc_num")
                myBindingSourceTran.RemoveCurrent()
                myBindingSourceTran.EndEdit()
                myAdapterTran.Update(myDataSetTran.Tables(0))
                ' The document number is released only after the delete has reached the database.
                DocumentUnUsed(code)
                MsgBox("Delete successful.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Me.Text)
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' These helpers lock or unlock whole group boxes, and with them every control they contain.
    ''' </summary>
    Private Sub Disable_Parameters()
        GroupBoxComputationParameters.Enabled = False
    End Sub
    Private Sub Enable_Parameters()
        GroupBoxComputationParameters.Enabled = True
    End Sub
    Private Sub Disable_Posting()
        GroupBoxPostingParameters.Enabled = False
    End Sub
    Private Sub Enable_Posting()
        GroupBoxPostingParameters.Enabled = True
    End Sub

End Class
