' Form that declares the controls of a window: an OutlookBar side bar whose buttons are grouped
' into categories for orders, quotes, loads, tracking, payables, receivables, audits and claims,
' plus a status bar with message and date-time panels. The constructor builds the designer
' controls through InitializeComponent. Dispose frees the components container only on an explicit
' dispose and then passes control to the base form. Private fields hold collections, a logo image,
' a first-tick flag, a next check number and quick-find text, and a menu strip, tool strip and two
' menu items that are created when the form is constructed.
Partial Friend Class frmMDIMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form constructor must run first, and Visual Basic runs the field initializers
        ' right after it, so the menu and tool strip objects exist before InitializeComponent is
        ' called.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is False when the call comes from finalization, and then the components
        ' container is skipped; only an explicit Dispose releases it.
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form's Dispose always runs, whatever the flag is and whether or not a container
        ' was created.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    ''' <summary>
    ''' Because these fields are WithEvents, a Handles clause can bind to them, and assigning a new
    ''' control to one moves its handlers from the old control to the new one.
    ''' </summary>
    Friend WithEvents statMain As System.Windows.Forms.StatusBar
    Friend WithEvents stpanMessages As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stPanDateTime As System.Windows.Forms.StatusBarPanel
    Friend WithEvents barMain As OutlookBar.OutlookBar
    ''' <summary>
    ''' Each button name starts with the category it belongs to, so btnOrders_New sits under
    ''' catOrders, and so on for the other categories.
    ''' </summary>
    Friend WithEvents btnOrders_New As OutlookBar.OutlookBarButton
    Friend WithEvents btnOrders_Search As OutlookBar.OutlookBarButton
    Friend WithEvents btnOrders_Unrouted As OutlookBar.OutlookBarButton
    Friend WithEvents btnOrders_Import As OutlookBar.OutlookBarButton
    Friend WithEvents catOrders As OutlookBar.OutlookBarCategory
    Friend WithEvents catQuotes As OutlookBar.OutlookBarCategory
    Friend WithEvents btnQuotes_New As OutlookBar.OutlookBarButton
    Friend WithEvents btnQuotes_Search As OutlookBar.OutlookBarButton
    Friend WithEvents btnQuotes_Current As OutlookBar.OutlookBarButton
    Friend WithEvents catLoads As OutlookBar.OutlookBarCategory
    Friend WithEvents btnLoads_NewClassic As OutlookBar.OutlookBarButton
    Friend WithEvents btnLoads_NewWizard As OutlookBar.OutlookBarButton
    Friend WithEvents btnLoads_Search As OutlookBar.OutlookBarButton
    Friend WithEvents btnLoads_Consolidate As OutlookBar.OutlookBarButton
    Friend WithEvents btnLoads_Recurring As OutlookBar.OutlookBarButton
    Friend WithEvents btnLoads_LoadGroups_Search As OutlookBar.OutlookBarButton
    Friend WithEvents catTrack As OutlookBar.OutlookBarCategory
    Friend WithEvents btnTrack_Available As OutlookBar.OutlookBarButton
    Friend WithEvents btnTrack_Assigned As OutlookBar.OutlookBarButton
    Friend WithEvents btnTrack_Dispatched As OutlookBar.OutlookBarButton
    Friend WithEvents btnTrack_InTransit As OutlookBar.OutlookBarButton
    Friend WithEvents btnTrack_Delivered As OutlookBar.OutlookBarButton
    Friend WithEvents btnTrack_OnHold As OutlookBar.OutlookBarButton
    Friend WithEvents catPayables As OutlookBar.OutlookBarCategory
    Friend WithEvents btnPayables_CloseOut As OutlookBar.OutlookBarButton
    Friend WithEvents btnPayables_SearchInvoices As OutlookBar.OutlookBarButton
    Friend WithEvents btnPayables_PrintChecks As OutlookBar.OutlookBarButton
    Friend WithEvents btnPayables_SearchPayments As OutlookBar.OutlookBarButton
    Friend WithEvents btnPayables_EnterPayments As OutlookBar.OutlookBarButton
    Friend WithEvents catReceivables As OutlookBar.OutlookBarCategory
    Friend WithEvents btnReceivables_CloseOut As OutlookBar.OutlookBarButton
    Friend WithEvents btnReceivables_SearchInvoices As OutlookBar.OutlookBarButton
    Friend WithEvents btnReceivables_SearchInvoiceBatches As OutlookBar.OutlookBarButton
    Friend WithEvents btnReceivables_PrintInvoices As OutlookBar.OutlookBarButton
    Friend WithEvents btnReceivables_SearchReceipts As OutlookBar.OutlookBarButton
    Friend WithEvents btnReceivables_EnterReceipts As OutlookBar.OutlookBarButton
    Friend WithEvents catAudits As OutlookBar.OutlookBarCategory
    Friend WithEvents btnAudits_New As OutlookBar.OutlookBarButton
    Friend WithEvents btnAudits_Search As OutlookBar.OutlookBarButton
    Friend WithEvents btnAudits_CreateBatches As OutlookBar.OutlookBarButton
    Friend WithEvents btnAudits_SearchBatchGroups As OutlookBar.OutlookBarButton
    Friend WithEvents catClaims As OutlookBar.OutlookBarCategory
    Friend WithEvents btnClaims_New As OutlookBar.OutlookBarButton
    Friend WithEvents btnClaims_Search As OutlookBar.OutlookBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents imlOutlookBar As System.Windows.Forms.ImageList

    ''' <summary>
    ''' The Visual Basic Collection fields are declared without New, so each stays Nothing until an
    ''' instance is assigned, and their indexes start at 1.
    ''' </summary>
    Private mcolParameters As Collection
    ''' <summary>
    ''' This flag starts as True when the form is created, before any other code in the form runs.
    ''' </summary>
    Private mbFirstUITick As Boolean = True
    Private mimgLogo As Image
    ''' <summary>
    ''' These four objects are created when the form is constructed, not by the designer, so they
    ''' exist even before InitializeComponent runs.
    ''' </summary>
    Private MenuStrip As System.Windows.Forms.MenuStrip = New System.Windows.Forms.MenuStrip()
    Private ToolStrip As System.Windows.Forms.ToolStrip = New System.Windows.Forms.ToolStrip()
    Private WindowsMenu As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    Private ReportsMenu As System.Windows.Forms.ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
    ''' <summary>
    ''' At class level, Dim declares a Private field, the same as the fields around it.
    ''' </summary>
    Dim mcolApplicationFunctions As Collection
    Private mcolOutlookButtons As Collection
    Private mcolOutlookCategories As Collection
    ''' <summary>
    ''' The check number starts at 0 and the quick-find text starts as Nothing until the form
    ''' assigns them.
    ''' </summary>
    Private mintNextCheckNumber As Integer
    Private mstrQuickFindText As String

End Class
