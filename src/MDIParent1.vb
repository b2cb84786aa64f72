<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MDIParent1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This part of the partial class only declares fields. Any other part that names a base class
    ''' must name Form as well. The Namespace block here nests under the project root namespace, so
    ''' the full type name is the root namespace followed by PririBex.MDIParent1, unless the root
    ''' namespace is empty. This counter starts at 0 like every Integer field. Visual Basic Integer
    ''' arithmetic is overflow-checked unless the project turns that off, so an increment past
    ''' 2,147,483,647 throws OverflowException instead of wrapping.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' This holds components that are not controls. It is Nothing until something assigns it, so
    ''' disposal code must test it for Nothing before calling Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents AdjustmentGeneratorHomeownerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnpostedTransactionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemMonthlyMaturingLoans As ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4600ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Version4600IndividualHoldoutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Version4600MenuOptionsVerificationToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' This is a second item with the same stem as the one above. A change made to one of them does
    ''' not carry over to the other.
    ''' </summary>
    Friend WithEvents Version4600MenuOptionsVerificationToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ClientListNoMembershipToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClientListBIRToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountVerification7ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AccountVerification8ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DatabaseUpdate4800ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Version4800IRColumnAddedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Version4800EmailAdjustedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Version4800AddProjectToCollectorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LoanMonitoringToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NoDeductionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UnderDeductionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OverDeductionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NoMovementToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MaturedLoansToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AllMatureLoansToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WithdrawalHoldOut2ToolStripMenuItem As ToolStripMenuItem
End Class
