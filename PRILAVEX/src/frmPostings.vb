' Lists the user's active bid postings in a list view and lets them open, edit, or remove each
' one. InitializeForm builds the columns and context menu, and GetPostings fetches the postings
' from the remote BridaLin.IBids service. GetPostings binds the table keyed on BidID, so every
' handler reads the selected item's Tag as that key when it calls GetItem or RemoveRow. UpdateUI
' is called after every load or change so that the single-selection menu items match the current
' selection. Under Option Compare Text, string comparisons here, such as the menu text and agent
' name checks, ignore case.
Option Compare Text
Option Explicit On
Imports PRILAVEX.basMain

Public Class frmPostings
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Stretches the list so its right margin equals its left offset. For example, with client
    ''' width 800 and a list Left of 8, the width becomes 784, and a 60-wide refresh link is placed
    ''' at 784 - 8 - 60 = 716. Each dimension is resized only while the form is at least its minimum
    ''' size in that direction.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        'To keep the Nested Flex held within the container
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                tflvwPosts.Width = Me.ClientRectangle.Width - (tflvwPosts.Left * 2)
                lnkRefresh.Left = tflvwPosts.Width - tflvwPosts.Left - lnkRefresh.Width
            End If
            If ResizeFormHeight >= MinimumSize.Height Then
                ' Keeps an 8-pixel gap below the list. For example, client height 600 with Top 40
                ' gives 552.
                tflvwPosts.Height = Me.ClientRectangle.Height - tflvwPosts.Top - 8
            End If
        Catch ex As Exception
            'do nothing on error ~May need to display this message in the future.
        End Try
    End Sub

    ''' <summary>
    ''' InitializeComponent must run before InitializeForm, because InitializeForm uses tflvwPosts
    ''' and its ContextMenu.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub
    ''' <summary>
    ''' The Nothing checks let this run before InitializeForm has added the menu items. The open and
    ''' remove items are shown only when exactly one posting is selected.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        If Me.mmnuOpenLoadOrQuote IsNot Nothing Then mmnuOpenLoadOrQuote.Visible = tflvwPosts.SelectedItems.Count = 1
        If mmnuRemovePosting IsNot Nothing Then mmnuRemovePosting.Visible = tflvwPosts.SelectedItems.Count = 1
    End Sub

    ''' <summary>
    ''' Shared handler for "Open Load/Quote" and "Go to Bids", told apart by the clicked menu item's
    ''' text. A zero LoadID means the posting belongs to a quote (CustomerOrderID); otherwise it
    ''' belongs to a load. CanViewQuote and CanViewLoad default to False, so they must be set before
    ''' the menu is used, or the permission exception is raised.
    ''' </summary>
    Private Sub OpenLoadOrQuote(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tfrmFormToShow As PRILAVEX.frmTFBase, trowBid As DataRow
        Dim blnShowBids As Boolean
        Try
            If tflvwPosts.SelectedItems.Count <> 1 Then Exit Sub

            trowBid = tflvwPosts.GetItem(CStr(tflvwPosts.SelectedItems(0).Tag))
            blnShowBids = CType(sender, MenuItem).Text = "Go to Bids"

            If Nz(trowBid.Item("LoadID"), 0) = 0 Then
                'Posting record is associated with a quote
                If CanViewQuote = False Then Throw New Exception("You do not have permission to view this quote.")
                tfrmFormToShow = New PRILAVEX.frmQuote
                tfrmFormToShow.MdiParent = pfrmMDIMain
                CType(tfrmFormToShow, PRILAVEX.frmQuote).SetQuoteID(CType(trowBid.Item("CustomerOrderID"), Integer), False)
                If blnShowBids Then
                    'Show the bids for this quote
                    If CType(tfrmFormToShow, frmQuote).lnkBids.Enabled Then
                        ' Triggers the bids link on the new form directly, using its first link.
                        ' The form is then shown only if a bid was accepted there; otherwise it is
                        ' disposed without ever appearing.
                        CType(tfrmFormToShow, frmQuote).lnkBids_LinkClicked(CType(tfrmFormToShow, frmQuote).lnkBids, _
                            New System.Windows.Forms.LinkLabelLinkClickedEventArgs(CType(tfrmFormToShow, frmQuote).lnkBids.Links(0)))
                        If CType(tfrmFormToShow, frmQuote).BidAccepted Then
                            tfrmFormToShow.Show()
                            tfrmFormToShow.Focus()
                        Else
                            tfrmFormToShow.Dispose()
                        End If
                    Else : Throw New Exception("Bids are not currently accessible for this quote.")
                    End If
                Else
                    'Show the quote
                    tfrmFormToShow.Show()
                End If
            Else
                'Posting record is associated with a LT Load
                If CanViewLoad = False Then Throw New Exception("You do not have permission to view this load.")
                ' Mirrors the quote branch. The form is attached to the MDI parent before LoadID
                ' is set, and shown or disposed the same way depending on BidAccepted.
                tfrmFormToShow = New PRILAVEX.frmLoad
                tfrmFormToShow.MdiParent = pfrmMDIMain
                CType(tfrmFormToShow, PRILAVEX.frmLoad).LoadID = CType(trowBid.Item("LoadID"), Integer)
                If blnShowBids Then
                    'Show the bids for this load
                    If CType(tfrmFormToShow, frmLoad).lnkBids.Enabled Then
                        CType(tfrmFormToShow, frmLoad).lnkBids_LinkClicked(CType(tfrmFormToShow, frmLoad).lnkBids, _
                            New System.Windows.Forms.LinkLabelLinkClickedEventArgs(CType(tfrmFormToShow, frmLoad).lnkBids.Links(0)))
                        If CType(tfrmFormToShow, frmLoad).BidAccepted Then
                            tfrmFormToShow.Show()
                            tfrmFormToShow.Focus()
                        Else
                            tfrmFormToShow.Dispose()
                        End If
                    Else : Throw New Exception("Bids are not currently accessible for this quote.")
                    End If
                Else
                    'Show the load
                    tfrmFormToShow.Show()
                End If
            End If
        Catch ex As Exception
            ' Permission and accessibility failures arrive here as thrown exceptions and are shown
            ' as messages rather than stopping the form.
            ShowErrorMsg(ex, False)
        Finally
            trowBid = Nothing
            ' Clearing the local reference does not close a form already shown, because it stays
            ' open as an MDI child.
            tfrmFormToShow = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The selected Tag is the BidID key, and it is used both as the posting ID and as the row key.
    ''' Only rows with a nonzero LoadBoardPostingID can be removed.
    ''' </summary>
    Private Sub RemovePosting(ByVal sender As Object, ByVal e As System.EventArgs)
        'Cancels a TFCLB posting and sets the internal bid status to "Canceled"
        Try
            If tflvwPosts.SelectedItems.Count <> 1 Then Throw New Exception("Please select a posting to remove.")
            Dim intPostingID As Integer = CInt(tflvwPosts.SelectedItems(0).Tag)
            Dim trowBid As DataRow = tflvwPosts.GetItem(CStr(tflvwPosts.SelectedItems(0).Tag))
            If trowBid Is Nothing Then Throw New Exception("Error retrieving record from underlying dataset.")
            If Nz(trowBid.Item("LoadBoardPostingID"), 0) = 0 Then Throw New Exception("This feature can currently only be used to remove postings from the TFC Load Board.")

            Dim objBids As BridaLin.IBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            ' The load board posting is updated first, then the bid is marked "Canceled"; if
            ' either call throws, the row stays in the list.
            objBids.SaveLoadBoardPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CInt(trowBid.Item("LoadBoardPostingID")), intPostingID, False, "", pobjUser.UserName)
            objBids.UpdateBidStatus(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intPostingID, "Canceled", pobjUser.UserName)
            MsgBox("Posting removed.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
            ' Removes the row locally by its BidID key instead of reloading the whole list from
            ' the server.
            tflvwPosts.RemoveRow(intPostingID.ToString())

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs even on failure, so that after a removal the now-empty selection hides the
            ' single-item menu items.
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Menu items are created in InitializeForm and kept here so UpdateUI can toggle their
    ''' visibility.
    ''' </summary>
    Private mmnuOpenLoadOrQuote As MenuItem
    Private mmnuRemovePosting As MenuItem
    Private mmnuOpenBids As MenuItem
#Region " Posting List "
    ''' <summary>
    ''' Order matters: base setup first, then columns and menu items, then data loading, then UI
    ''' state. The "Open Load/Quote" and "Go to Bids" items share one handler.
    ''' </summary>
    Private Sub InitializeForm()
        Me.TFInitializeForm()
        SetupColumnHeaders()
        mmnuOpenLoadOrQuote = tflvwPosts.ContextMenu.MenuItems.Add("Open Load/Quote", New EventHandler(AddressOf OpenLoadOrQuote))
        mmnuRemovePosting = tflvwPosts.ContextMenu.MenuItems.Add("Remove Posting", New EventHandler(AddressOf RemovePosting))
        mmnuOpenBids = tflvwPosts.ContextMenu.MenuItems.Add("Go to Bids", New EventHandler(AddressOf OpenLoadOrQuote))
        GetPostings()
        Me.UpdateUI()
    End Sub

    Private Sub SetupColumnHeaders()
        'Setup the column headers
        With tflvwPosts
            ' Clearing first lets GetPostings call this on every refresh without duplicating
            ' columns.
            .TFClear()
            'Load info
            .TFAddColumn("BidID", "Ref ID", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("OriginLocation", "Origin", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("DestinationLocation", "Destination", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CommodityDescription", "Commodity", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("ActualWeight", "Weight", 50, HorizontalAlignment.Left, "Decimal(0)")
            .TFAddColumn("Mileage", "Mileage", 50, HorizontalAlignment.Left, "Decimal(0)")
            .TFAddColumn("EquipmentRequirements", "Equipment", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("BidAmount", "Offering", 50, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("Comments", "Comments", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("LowestBidAmount", "Low Bid", 80, HorizontalAlignment.Left, "Currency")
            .TFAddColumn("NumberOfBidsReceived", "Bids Recvd", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 120, HorizontalAlignment.Left, "TFDateTime")
        End With
    End Sub

    ''' <summary>
    ''' Public permission flags read by OpenLoadOrQuote before it opens a quote or load form.
    ''' </summary>
    Public CanViewQuote As Boolean
    Public CanViewLoad As Boolean
    ''' <summary>
    ''' When "show only my postings" is checked, the current user name is passed as a filter;
    ''' otherwise an empty string is passed. Columns are rebuilt before the first table is bound
    ''' with BidID as its key. Any failure is shown as a message, and UpdateUI still runs.
    ''' </summary>
    Private Sub GetPostings()
        Dim dstList As DataSet = Nothing
        Try
            'Get a list of quotes or loads for this dispatcher
            dstList = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids).GetActivePostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, CStr(IIf(chkShowOnlyMyPostings.Checked, pobjUser.UserName, "")), pobjUser.UserName)

            'Setup columns
            SetupColumnHeaders()

            'Fill the list with the data
            tflvwPosts.SetDataTable(dstList.Tables(0), New String() {"BidID"})

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If dstList IsNot Nothing Then dstList.Dispose()
            UpdateUI()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Activating a row opens its posting editor. A quote or load client object is built to get the
    ''' system of measurement, the bid dataset is fetched, and a posting form is picked by agent
    ''' name. The bid is saved only if that form returns OK.
    ''' </summary>
    Private Sub tflvwPosts_ItemActivate(sender As Object, e As EventArgs) Handles tflvwPosts.ItemActivate
        'Opens the appropriate screen to edit a load or quote.
        Dim tfrmForm As frmTFBase = Nothing, intBidID As Integer, objBids As BridaLin.IBids, strSystemOfMeasure As String, dstBid As DataSet = Nothing
        Dim trowBidInfo As DataRow, cobjQuote As BridaLin.ClientObjects.clsQuote = Nothing, cobjLoad As BridaLin.ClientObjects.clsLoad = Nothing
        Dim intLoadInvoiceScreenID As Integer = 0
        Try
            'Get the load/quote defined by this posting
            If tflvwPosts.SelectedItems.Count <> 1 Then Exit Sub
            trowBidInfo = tflvwPosts.GetItem(CStr(tflvwPosts.SelectedItems(0).Tag))
            ' As in OpenLoadOrQuote, a zero LoadID means the posting belongs to a quote.
            If Nz(trowBidInfo.Item("LoadID"), 0) = 0 Then
                'This posting is tied to an existing agent quote
                cobjQuote = New BridaLin.ClientObjects.clsQuote(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False)
                cobjQuote.QuoteID = CType(trowBidInfo.Item("CustomerOrderID"), Integer)
                strSystemOfMeasure = CType(cobjQuote.QuoteDataRow.Item("SystemOfMeasurement"), String)
            Else
                'This posting is tied to an existing LT load
                cobjLoad = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
                cobjLoad.LoadID = CType(trowBidInfo.Item("LoadID"), Integer)
                'Find the related LoadInvoiceScreenID for this bid
                For Each rowLoadInvoice As DataRow In cobjLoad.LoadDataSet.Tables("LoadInvoices").Rows
                    If rowLoadInvoice.Item("LoadInvoiceID") = trowBidInfo.Item("LoadInvoiceID") Then
                        intLoadInvoiceScreenID = CType(rowLoadInvoice.Item("LoadInvoiceScreenID"), Integer)
                        Exit For
                    End If
                Next
                If intLoadInvoiceScreenID = 0 Then Throw New Exception("Could not match posting to its specified freight bill.")
                cobjLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)    'Need to set this in order to clear line item overrides
                strSystemOfMeasure = CType(cobjLoad.LoadDataRow.Item("SystemOfMeasurement"), String)
            End If

            intBidID = CType(trowBidInfo.Item("BidID"), Integer)
            'Get the bid info
            objBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)
            dstBid = objBids.GetBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intBidID)

            'Determine what type of bid we are working with, and create the posting form
            Dim agentcode As Object = trowBidInfo.Item("AgentContactPersonName")
            ' The AgentContactPersonName value decides which posting form is used. Any other value
            ' raises "Unrecognized posting type."
            If agentcode = "Internet Truckstop" Then
                'Create The Form
                tfrmForm = New frmPostInternetTruckstop(strSystemOfMeasure, cobjQuote, cobjLoad, intLoadInvoiceScreenID)
                ' Only the Internet Truckstop form is given a ReturnForm, set to this form's
                ' parent.
                tfrmForm.ReturnForm = Me.ParentForm
                'LoadForm
                CType(tfrmForm, frmPostInternetTruckstop).SetBidDataset(dstBid)
            ElseIf agentcode = "GetLoaded" Then

                tfrmForm = New frmPostGetLoaded(strSystemOfMeasure, cobjQuote, cobjLoad, intLoadInvoiceScreenID)
                CType(tfrmForm, frmPostGetLoaded).SetBidDataset(dstBid)
            ElseIf agentcode = "DAT" Then

                tfrmForm = New frmPostDAT(strSystemOfMeasure, cobjQuote, cobjLoad, intLoadInvoiceScreenID)
                CType(tfrmForm, frmPostDAT).SetBidDataset(dstBid)
            ElseIf agentcode = "TFC Load Board" Then

                ' The TFC Load Board form takes only the system of measurement and no quote, load,
                ' or screen ID.
                tfrmForm = New frmBid(False, strSystemOfMeasure)
                CType(tfrmForm, frmBid).SetBidDataSet(dstBid)
            Else
                Throw New Exception("Unrecognized posting type.")
            End If
            'Show the Form
            If tfrmForm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                'Set up the required information 
                intBidID = objBids.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dstBid, pobjUser.UserName)
                'Re-refresh the postings screen
                GetPostings()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Forms shown with ShowDialog are not disposed automatically on close, so the dialog
            ' and the bid dataset are released here.
            If tfrmForm IsNot Nothing Then tfrmForm.Dispose()
            objBids = Nothing
            If dstBid IsNot Nothing Then dstBid.Dispose()
            trowBidInfo = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Manual refresh that reloads postings with the current "only my postings" setting.
    ''' </summary>
    Private Sub lnkRefresh_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkRefresh.LinkClicked
        GetPostings()
    End Sub
End Class
