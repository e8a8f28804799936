' Gives other code read-only access to the form's stored quick-find text.
Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form
#Region "Variables Used By This Form Only"

#End Region
#Region "Properties"
    ''' <summary>
    ''' No setter, so callers can only read mstrQuickFindText.
    ''' </summary>
    Public ReadOnly Property QuickFindText() As String
        Get
            Return mstrQuickFindText
        End Get
    End Property
#End Region


End Class
