' A grid row control that shows one invoice's invoice number, PRO number and GL code beside its
' charge, applied, unapplied, balance and amount-to-apply figures. PopulateMemberValues copies
' MemberDataRow into the key fields and controls. UpdateDataRow writes only the amount to apply
' back to that row. OnResize lays the fields out right to left and lines up the optional header
' labels above them.
Option Explicit On

Public Class ctlTFInvoiceTransactionDetail
    Inherits ctlTFGridMember

#Region " Windows Form Designer generated code "

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MyBase.TFInitializeControl()

    End Sub


#End Region

    ''' <summary>
    ''' Row keys, set only by PopulateMemberValues and exposed through the read-only properties
    ''' below.
    ''' </summary>
    Private mintInvoiceID As Integer
    Private mintLoadInvoiceID As Integer
    Private mintGLCodeID As Integer

    Friend Overrides Property IsValid() As Boolean
        Get
            ' Validity is computed from the amount to apply, not read from the base value. The
            ' setter still forwards to the base. For example, 0 is valid and -0.01 is not.
            Return (Me.tfdecAmountToApply.Value >= 0)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsValid = Value
        End Set
    End Property
    Public ReadOnly Property InvoiceID() As Integer
        Get
            Return mintInvoiceID
        End Get
    End Property
    Public ReadOnly Property LoadInvoiceID() As Integer
        Get
            Return mintLoadInvoiceID
        End Get
    End Property
    Public ReadOnly Property GLCodeID() As Integer
        Get
            Return mintGLCodeID
        End Get
    End Property
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            Me.panControls.Width = Me.Width
            Me.panControls.Left = 0
            For Each ctl As Control In Me.panControls.Controls
                ctl.Top = 0
            Next
            ' The amount-to-apply field sits 2 pixels from the right edge, and each decimal field
            ' to its left is placed flush against the one after it.
            Me.tfdecAmountToApply.Left = (Me.panControls.Width - Me.tfdecAmountToApply.Width) - 2
            Me.tfdecBalance.Left = Me.tfdecAmountToApply.Left - Me.tfdecBalance.Width
            Me.tfdecUnappliedAmount.Left = Me.tfdecBalance.Left - Me.tfdecUnappliedAmount.Width
            Me.tfdecAppliedAmount.Left = Me.tfdecUnappliedAmount.Left - Me.tfdecAppliedAmount.Width
            Me.tfdecChargeAmount.Left = Me.tfdecAppliedAmount.Left - Me.tfdecChargeAmount.Width
            Me.txtInvoiceNumber.Left = 0
            ' The three text fields split the space left of the charge amount evenly. For example,
            ' if the charge amount starts at 300, each is 100 wide: GL code at 200, PRO number at
            ' 100, invoice number at 0.
            Me.txtInvoiceNumber.Width = (Me.tfdecChargeAmount.Left - Me.txtInvoiceNumber.Left) / 3
            Me.txtPRONumber.Width = Me.txtInvoiceNumber.Width
            Me.txtGLCode.Width = Me.txtInvoiceNumber.Width

            Me.txtGLCode.Left = Me.tfdecChargeAmount.Left - Me.txtGLCode.Width
            Me.txtPRONumber.Left = Me.txtGLCode.Left - Me.txtPRONumber.Width

            Me.panControls.Height = Me.txtPRONumber.Height

            ' Each header label copies the Left and Width of the field below it, so the header
            ' stays aligned at any width.
            If Me.ShowHeader Then
                Me.panHeader.Width = Me.Width
                Me.panHeader.Left = 0
                Me.panHeader.Visible = True
                Me.panHeader.Top = 0
                For Each ctl As Control In Me.panHeader.Controls
                    ctl.Top = 0
                Next
                Me.lblInvoiceNumber.Left = Me.txtInvoiceNumber.Left
                Me.lblPRONumber.Left = Me.txtPRONumber.Left
                Me.lblGLCode.Left = Me.txtGLCode.Left
                Me.lblChargeAmount.Left = Me.tfdecChargeAmount.Left
                Me.lblAppliedAmount.Left = Me.tfdecAppliedAmount.Left
                Me.lblUnappliedAmount.Left = Me.tfdecUnappliedAmount.Left
                Me.lblBalance.Left = Me.tfdecBalance.Left
                Me.lblAmountToApply.Left = Me.tfdecAmountToApply.Left

                Me.lblInvoiceNumber.Width = Me.txtInvoiceNumber.Width
                Me.lblPRONumber.Width = Me.txtPRONumber.Width
                Me.lblGLCode.Width = Me.txtGLCode.Width
                Me.lblChargeAmount.Width = Me.tfdecChargeAmount.Width
                Me.lblAppliedAmount.Width = Me.tfdecAppliedAmount.Width
                Me.lblUnappliedAmount.Width = Me.tfdecUnappliedAmount.Width
                Me.lblBalance.Width = Me.tfdecBalance.Width
                Me.lblAmountToApply.Width = Me.tfdecAmountToApply.Width

                Me.panHeader.Height = Me.lblAmountToApply.Height
                Me.panControls.Top = Me.panHeader.Top + Me.panHeader.Height
            Else
                Me.panHeader.Visible = False
                Me.panControls.Top = 0
            End If
            ' The control sizes its own height to one row of fields, plus the header when it is
            ' shown.
            Me.Height = Me.panControls.Top + Me.panControls.Height
        Catch ex As Exception

        Finally

        End Try
        ' The base resize still runs if the layout above throws, because the exception is caught.
        MyBase.OnResize(e)
    End Sub
    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            ' The fixed minimum width for this row layout is 680.
            Return 680
        End Get
    End Property
    Friend Overrides Sub UpdateUI()
    End Sub
    Friend Overrides Sub PopulateMemberValues()
        Try
            ' Populating is set while values load and is cleared in the Finally block, even if a
            ' column read fails.
            Me.Populating = True
            If Not (Me.MemberDataRow Is Nothing) Then
                With Me.MemberDataRow
                    Me.mintInvoiceID = .Item("InvoiceID")
                    Me.mintLoadInvoiceID = .Item("LoadInvoiceID")
                    ' The GL code defaults to 0 when null. InvoiceID and LoadInvoiceID are read
                    ' without a default.
                    Me.mintGLCodeID = Nz(.Item("GLCodeID"), 0)
                    Me.txtInvoiceNumber.Text = Nz(.Item("InvoiceNumber"))
                    Me.txtPRONumber.Text = Nz(.Item("PRONumber"))
                    Me.txtGLCode.Text = Nz(.Item("GLCode"))
                    Me.tfdecChargeAmount.Value = Nz(.Item("ChargeAmount"), 0)
                    Me.tfdecAppliedAmount.Value = Nz(.Item("AppliedAmount"), 0)
                    Me.tfdecUnappliedAmount.Value = Nz(.Item("UnappliedAmount"), 0)
                    Me.tfdecBalance.Value = Nz(.Item("Balance"), 0)
                    Me.tfdecAmountToApply.Value = Nz(.Item("AmountToApply"), 0)
                End With
            End If
        Finally
            Me.Populating = False
            Me.UpdateUI()
        End Try
    End Sub
    Friend Overrides Sub UpdateDataRow()
        Try
            ' Only the editable amount is written back. Errors go to ShowErrorMsg instead of
            ' propagating to the caller.
            Me.MemberDataRow("AmountToApply") = Me.tfdecAmountToApply.Value
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
