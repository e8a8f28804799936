' Hosts the ctlBids control so the user can review carrier bids on a load or a quote, passing
' read-only state, the distribution list and the display options down to it. Accepting a bid is
' handed to the ReturnForm, which must be a frmLoad or a frmQuote. When that succeeds, the user
' may send rejection notices to the other bidders, and then the form closes. For a quote,
' RefreshReturnForm reloads the quote and gives the refreshed object back to the control. Layout
' is recomputed on every resize and once more on the first activation.
Option Compare Text

Public Class frmBids
    Inherits frmTFBase

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub
    ''' <summary>
    ''' Runs after InitializeComponent, because ctlBids must already exist before its ReturnForm and
    ''' IsRouter are set.
    ''' </summary>
    Private Sub InitializeForm()

        TFInitializeForm()

        ctlBids.ReturnForm = Me
        ctlBids.IsRouter = False
    End Sub

    Public Overrides Sub UpdateUI()

        ctlBids.UpdateUI()

        MyBase.UpdateUI()

    End Sub
    ''' <summary>
    ''' The setter keeps the form and the hosted control in the same read-only state, while the
    ''' getter reads only the base form's value.
    ''' </summary>
    Friend Overrides Property IsReadOnly() As Boolean
        Set(ByVal Value As Boolean)
            MyBase.IsReadOnly = Value

            ctlBids.IsReadOnly = Value

        End Set
        Get
            IsReadOnly = MyBase.IsReadOnly
        End Get
    End Property
    Public WriteOnly Property DistributionListID() As Integer
        Set(ByVal Value As Integer)
            ctlBids.DistributionListID = Value
        End Set
    End Property
    Public Sub AcceptBid(ByVal intAcceptedBidID As Integer)

        Dim bResult As Boolean = False
        Dim nCarrierBidID As Integer
        Dim bidsToReject() As Integer

        Try
            If TypeOf ReturnForm Is frmLoad Then
                bResult = CType(ReturnForm, frmLoad).AcceptBid(intAcceptedBidID, ctlBids.LoadInvoiceScreenID)
            ElseIf TypeOf ReturnForm Is frmQuote Then
                bResult = CType(ReturnForm, frmQuote).AcceptBid(intAcceptedBidID)
            Else
                ' Any other return form type lands in the Catch below, so the error is shown,
                ' nothing is accepted and the form stays open.
                Throw New Exception("Unrecognized return screen specified.")
            End If

            ' If the return form reports failure, no notifications are offered and the form stays
            ' open.
            If bResult Then
                ' Bid successfully accepted; see if we should create notifications
                If ctlBids.BidCount > 1 Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter skips the
                    ' notifications.
                    If MsgBox("Do you want to notify the other bidding carriers that you have not selected them?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                        ' Build an int array containing bid id's of bids to reject
                        ReDim bidsToReject(ctlBids.tflvwBids.Items.Count - 2)
                        ' The array was sized to the item count minus one, holding every bid
                        ' except the accepted one; for example, four listed bids give indices 0 to
                        ' 2 for three rejections.
                        Dim carrierIndex As Integer = 0
                        For Each lviCarrier As ListViewItem In ctlBids.tflvwBids.Items
                            ' Each item's Tag is passed to GetItem to reach the row whose BidID is
                            ' compared with the accepted one.
                            nCarrierBidID = CType(ctlBids.tflvwBids.GetItem(lviCarrier.Tag)("BidID"), Integer)
                            If nCarrierBidID <> intAcceptedBidID Then
                                bidsToReject(carrierIndex) = nCarrierBidID
                                carrierIndex += 1
                            End If
                        Next lviCarrier
                        ctlBids.SendBidRejectionNotifications(bidsToReject)
                    End If
                End If
                ' The form closes after any successful acceptance, whether or not notifications
                ' were sent.
                Close()
            End If

        Catch excError As Exception
            ShowErrorMsg(excError, False)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True only when the return form is a quote whose row BidID matches the argument, with
    ''' that value passed through Nz with 0 before comparing; a load return form always gives False.
    ''' </summary>
    Public Function CheckForAcceptedBid(ByVal intBidID As Integer) As Boolean


        If TypeOf ReturnForm Is frmQuote Then

            If Nz(CType(ReturnForm, frmQuote).QuoteObject.QuoteDataRow("BidID"), 0) = intBidID Then
                CheckForAcceptedBid = True
            Else
                CheckForAcceptedBid = False
            End If
        Else
            CheckForAcceptedBid = False
        End If


    End Function
    Public Sub RefreshReturnForm()

        ' Find out if the return form is the frmQuote form
        If TypeOf ReturnForm Is frmQuote Then

            ' Reloads the quote under its current QuoteID, then pushes the reloaded QuoteObject
            ' into the control so both show the same data.
            CType(ReturnForm, frmQuote).SetQuoteID(CType(ReturnForm, frmQuote).QuoteID, False)

            SetQuoteObject(CType(ReturnForm, frmQuote).QuoteObject)
        End If
    End Sub
#Region "SetObject methods"
    Public Sub SetLoadObject(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)

        Try

            ' The True flag is passed through unchanged, and any error from the control is
            ' rethrown to the caller.
            ctlBids.SetLoadObject(objLoad, intLoadInvoiceScreenID, True)

        Catch excError As Exception
            Throw excError
        End Try
    End Sub
    Public Sub SetQuoteObject(ByRef objQuote As BridaLin.ClientObjects.clsQuote)

        Try
            ctlBids.SetQuoteObject(objQuote, True)
        Catch excError As Exception
            Throw excError
        End Try

    End Sub
#End Region

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            Const nBoundary As Integer = 2

            ' Skipped while Populating, before the base handler runs, so controls are not moved
            ' mid-load.
            If Populating Then Exit Sub

            MyBase.OnResize(e)

            ' Adjust horizontal position and size
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps equal left and right margins; for example, a client width of 800 with
                ' fraMain.Left of 6 gives a frame 788 wide.
                fraMain.Width = Me.ClientSize.Width - (fraMain.Left * 2)
                lnkClose.Left = fraMain.Width - lnkClose.Width - nBoundary
                ctlBids.Width = fraMain.Width - 15
            End If

            ' Adjust size vertically
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                ' The send options and close link are pinned 2 above the bottom, and fraMain takes
                ' the remaining height less a 3 gap.
                fraSendOptions.Top = Me.ClientRectangle.Height - fraSendOptions.Height - nBoundary
                lnkClose.Top = Me.ClientRectangle.Height - lnkClose.Height - nBoundary
                fraMain.Height = Me.ClientRectangle.Height - (fraMain.Top * 2) - fraSendOptions.Height - 3
                ctlBids.Height = fraMain.Height - (ctlBids.Top * 2)
            End If
        Catch excError As Exception
        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Modified = False
        Me.Close()
    End Sub
    Public ReadOnly Property ARViewer()
        Get
            ARViewer = ctlBids.ctlViewer
        End Get
    End Property
    Private Sub chkShowDetailedAddressInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowDetailedAddressInfo.CheckedChanged
        ' PreviewShown is reset before each option change.
        ctlBids.PreviewShown = False
        ctlBids.ShowDetailedAddressInfo = chkShowDetailedAddressInfo.Checked
    End Sub

    Private Sub chkAllowOnlineBidSubmission_CheckedChanged(sender As Object, e As EventArgs) Handles chkAllowOnlineBidSubmission.CheckedChanged
        ctlBids.PreviewShown = False
        ctlBids.AllowOnlineBidSubmission = chkAllowOnlineBidSubmission.Checked
    End Sub

    ''' <summary>
    ''' Set on the first activation, so only that first Activated event triggers an extra layout
    ''' pass.
    ''' </summary>
    Private mbActivated As Boolean

    Private Sub frmBids_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not mbActivated Then
            mbActivated = True
            Me.OnResize(e)
        End If
    End Sub

    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared on every close, matching the close link handler.
        Modified = False

        MyBase.OnClosing(e)
    End Sub
End Class
