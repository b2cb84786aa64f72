' Opens the Transaction menu's screens inside this MDI window, with one instance per caption.
' Every handler walks MdiChildren and compares each child's Text with a fixed caption. On the
' first match it raises that child and returns. Only when no child matches does it create the
' form, give it this window as MdiParent, show it and focus it. Cash Collection and Collection
' List first ask Check_MenuOptions which variant to use, then pass caption and form type to
' OpenTransactionChild, which runs the same search-or-create step for a type chosen at run time.
' No state is kept between clicks; the list of open children is the only thing consulted.
Partial Public Class MDIParent1

    ' Menu Transaction (all but Transaction > Loans and Account Register): each item brings an
    ' open child with the same caption to the front, else opens its screen.

    Private Sub CashCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashCollectionToolStripMenuItem.Click
        ' The menu options choose the collection screen: Cash Collection - 3, - 2, or the first one.
        If Check_MenuOptions("Cash Collection - 3") Then
            ' The -3 option is tested first, so when both the -3 and -2 options are on, Cash
            ' Collection - 3 opens and the -2 test is never reached.
            OpenTransactionChild("Cash Collection - 3", GetType(frmTranCashCollection3))
        ElseIf Check_MenuOptions("Cash Collection - 2") Then
            OpenTransactionChild("Cash Collection - 2", GetType(frmTranCashCollection2))
        Else
            ' With neither option on, only the plain "Cash Collection" caption is searched, so an
            ' open -2 or -3 screen is not reused here and a first-version screen opens beside it.
            OpenTransactionChild("Cash Collection", GetType(frmTranCashCollection))
        End If
    End Sub

    Private Sub CashCollectionWithReprintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashCollectionWithReprintToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The test is whole-string equality on the caption, not a prefix or contains check, so
            ' a child whose caption differs by a word or a space is not found and a second screen
            ' opens.
            If ChildForm.Text = "Cash Collection - With Reprint" Then

                ChildForm.BringToFront()
                ' Exit Sub leaves both the loop and the handler, so the creation below runs only
                ' when no open child matched.
                Exit Sub

            End If
        Next

        Dim fm As New frmTranCashCollectionReprint
        ' Set before Show so the new form first appears inside this window's client area.
        fm.MdiParent = Me
        fm.Show()
        ' Focus moves keyboard input to the new child at once.
        fm.Focus()
    End Sub

    Private Sub BatchPaymentPDCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BatchPaymentPDCToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Batch PDC Payment" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmBatchPayment
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CollectionListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollectionListToolStripMenuItem.Click
        ' The collection (billing) list: Billing List - 3 (with trans code), or - 2 where the menu option asks for it.
        If Check_MenuOptions("Billing List - 2") Then
            ' The -2 screen opens only where its option is set, so here -3 is the default, while
            ' in Cash Collection the first version is.
            OpenTransactionChild("Billing List - 2", GetType(frmTranBilling2))
        Else
            OpenTransactionChild("Billing List - 3", GetType(frmTranBilling3))
        End If
    End Sub

    Private Sub CashDisbursementCheckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashDisbursementCheckToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Disbursement - Check" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranCashDisbursementCheck
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub CashDisbursementCashToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CashDisbursementCashToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' This caption has no spaces around the hyphen, while "Disbursement - Check" above has
            ' them. Each string must match its own form's caption character for character for an
            ' open screen to be reused.
            If ChildForm.Text = "Disbursement-Cash" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranCashDisbursementCash
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub JournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JournalToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Journal Voucher" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranJournalVoucher
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ZALVATIAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZALVATIAToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' The handler and form names differ from the caption searched; only the caption
            ' "DM/CM" decides whether an open screen is reused.
            If ChildForm.Text = "DM/CM" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranZALVATIA
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SavingsInterestTransToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavingsInterestTransToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Savings Interest" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranSavingsInterest
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ClosingEntryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClosingEntryToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Closing Entry" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranClosingEntry
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub PurchaseJournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PurchaseJournalToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Purchase Journal" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranPurchaseJournal
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub SalesJournalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesJournalToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Sales Journal" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranSalesJournal
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub WithdrawalHoldOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WithdrawalHoldOutToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            ' Equality keeps the withdrawal screens apart. "Withdrawal" does not match a child
            ' captioned "Withdrawal-Hold-Out", and "Withdrawal-Hold-Out" does not match
            ' "Withdrawal-Hold-Out 2", so each menu item raises only its own screen.
            If ChildForm.Text = "Withdrawal-Hold-Out" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranWithdrawalHoldOut
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub WithdrawalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WithdrawalToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Withdrawal" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranWithdrawal
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub WithdrawalHoldOut2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WithdrawalHoldOut2ToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Withdrawal-Hold-Out 2" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranWithdrawalHoldOut2
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ForwardBalanceLoanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ForwardBalanceLoanToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Forward Balance" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmTranForwardBalance
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub BankReconToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankReconToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Book/Bank Reconciliation" Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        Dim fm As New frmBankRecon
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    ''' <summary>
    ''' The caption passed must equal the Text that a form of form_type gives itself. Otherwise the
    ''' search never finds it and every call adds another instance.
    ''' </summary>
    Private Sub OpenTransactionChild(ByVal caption As String, ByVal form_type As Type)
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = caption Then

                ChildForm.BringToFront()
                Exit Sub

            End If
        Next

        ' Activator.CreateInstance needs form_type to have a public parameterless constructor, and
        ' the CType throws InvalidCastException when the instance is not a Form.
        Dim fm As Form = CType(Activator.CreateInstance(form_type), Form)
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

End Class
