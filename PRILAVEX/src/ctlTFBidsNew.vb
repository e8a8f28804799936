' Shows the bids and load-board postings attached to either a load invoice or a quote, and runs
' the actions on them through the remoted IBids service. A host first calls SetLoadObject or
' SetQuoteObject, which record the context and, when asked, call RefreshFromDatabase; that method
' fetches one bid table, splits it by BidType into the bids list and the postings list, raises
' BidListUpdated and ends with UpdateUI. Link and menu handlers build or fetch a bid DataSet, show
' a modal form, save through the service and then call RefreshFromDatabase again, so the lists
' show what the service holds rather than local edits. The IsRouter setter must run once to choose
' between the reduced router layout and the full layout with its context menus. Option Compare
' Text makes the string tests here case-insensitive, and Option Strict Off permits the late-bound
' calls on ReturnForm.
Option Compare Text
Option Strict Off
Option Explicit On

Imports BridaLin
Imports BridaLin.ClientObjects

''' <summary>
''' Works in one of two contexts: a load with one of its invoices, or a quote. Wherever both could
''' apply, the code tests mobjQuote first, so a set quote takes precedence over any load when
''' fetching, creating, printing or sending bids.
''' </summary>
Public Class ctlTFBidsNew

   ''' <summary>
   ''' Raised only after both lists have been rebound successfully; a failed fetch shows an error
   ''' and skips the event, though UpdateUI still runs.
   ''' </summary>
   Public Event BidListUpdated(ByVal sender As ctlTFBidsNew)

   Private mbIsReadOnly As Boolean
   ''' <summary>
   ''' Read from the first row of the Loads or CustomerOrders table and passed to the constructor of
   ''' every bid and posting form opened here.
   ''' </summary>
   Private mstrSystemOfMeasurement As String
   ''' <summary>
   ''' Typed as Object, so calls such as CheckForAcceptedBid, AcceptBid and RefreshReturnForm are
   ''' resolved at run time; a form lacking one of them fails only when that action is used.
   ''' </summary>
   Private mfrmReturnForm As Object

   Private mobjLoad As clsLoad
   Private mobjQuote As clsQuote

   ''' <summary>
   ''' Primary-key value of the chosen row in the load's LoadInvoices table; SetLoadObject finds
   ''' mobjDRLoadInvoice with it, and the load and posting forms receive it as well.
   ''' </summary>
   Private mintLoadInvoiceScreenID As Integer
   ''' <summary>
   ''' The invoice row supplies LoadID and LoadInvoiceID for fetching bids, stamping new bids and
   ''' building report parameters.
   ''' </summary>
   Private mobjDRLoadInvoice As DataRow

   ''' <summary>
   ''' Table 0 holds bids and postings together; RefreshFromDatabase splits them by BidType, and the
   ''' send and update methods clone its schema for scratch tables.
   ''' </summary>
   Private mobjDSBids As DataSet
   ''' <summary>
   ''' These menu fields stay Nothing until IsRouter is set to False, which is why UpdateUI checks
   ''' each one before setting its visibility.
   ''' </summary>
   Private mnuMarkAsSent As MenuItem
   Private mnuMarkAsUnsent As MenuItem
   Private mnuRecordRejectionNotification As MenuItem
   Private mnuClearRejectionNotification As MenuItem

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Call InitializeControl()

   End Sub


   Public ReadOnly Property LoadID() As Integer
      Get
         ' Without a load the property reads 0 instead of failing.
         If mobjLoad Is Nothing Then
            Return 0
         Else
            Return mobjLoad.LoadID
         End If
      End Get
   End Property


   Public ReadOnly Property LoadInvoiceID() As Integer
      Get
         If mobjDRLoadInvoice Is Nothing Then
            Return 0
         Else
            ' A DBNull LoadInvoiceID reads as 0 through the Nz fallback; PrintBidRequest treats 0
            ' as an invoice that has not been saved yet.
            Return Nz(mobjDRLoadInvoice.Item("LoadInvoiceID"), 0)
         End If
      End Get
   End Property


   Public ReadOnly Property QuoteID() As Integer
      Get
         If mobjQuote Is Nothing Then
            Return 0
         Else
            Return mobjQuote.QuoteID
         End If
      End Get
   End Property

   ''' <summary>
   ''' True hides the creation links, limits the bids list to single selection, removes the preview
   ''' tab and moves the accept and edit-posting links up into the freed slots. False shows
   ''' everything and appends the context-menu items; each call with False appends them again, so
   ''' the setter is meant to run once per control.
   ''' </summary>
   Public WriteOnly Property IsRouter() As Boolean
      Set(ByVal objValue As Boolean)
         mbIsRouter = objValue
         If mbIsRouter Then
            lnkNewRequest.Visible = False
            lnkNewResponse.Visible = False
            lnkSendBid.Visible = False
            lnkNewPosting.Visible = False
            tflvwBids.MultiSelect = False
            ' The accept link takes the slot of the hidden new-request link, and the edit-posting
            ' link takes that of the hidden new-posting link.
            lnkAcceptBid.Top = lnkNewRequest.Top
            lnkEditPosting.Top = lnkNewPosting.Top
            tabBids.TabPages.Remove(pagPreview)
         Else
            lnkNewRequest.Visible = True
            lnkNewResponse.Visible = True
            lnkSendBid.Visible = True
            lnkNewPosting.Visible = True

            ' These four items exist only in the full layout; MarkAsSent and the others route to
            ' UpdateBidsSentDate or UpdateRejectionNotificationSentDate.
            mnuMarkAsSent = tflvwBids.ContextMenu.MenuItems.Add("Mark as sent", New System.EventHandler(AddressOf MarkAsSent))
            mnuMarkAsUnsent = tflvwBids.ContextMenu.MenuItems.Add("Mark as unsent", New System.EventHandler(AddressOf MarkAsUnsent))
            mnuRecordRejectionNotification = tflvwBids.ContextMenu.MenuItems.Add("Record Rejection Notification", New System.EventHandler(AddressOf RecordRejectionNotification))
            mnuClearRejectionNotification = tflvwBids.ContextMenu.MenuItems.Add("Clear Rejection Notification", New System.EventHandler(AddressOf ClearRejectionNotification))
            ' UpdateUI further shows this item only for a single selected posting and a company ID
            ' of 4 or less.
            mnuInviteToPost = tflvwPosts.ContextMenu.MenuItems.Add("Invite Carriers", New System.EventHandler(AddressOf InviteToPost))

            ' A fresh menu is built here; lnkNewPosting_LinkClicked pops it up, and each item
            ' opens the form for one posting target.
            lnkNewPosting.ContextMenu = New ContextMenu
            lnkNewPosting.ContextMenu.MenuItems.Add("To 10-4 Marketplace", AddressOf PostTo104Marketplace)
            lnkNewPosting.ContextMenu.MenuItems.Add("To Internet Truckstop", AddressOf PostToInternetTruckstop)
            lnkNewPosting.ContextMenu.MenuItems.Add("To GetLoaded", AddressOf PostToGetLoaded)
            lnkNewPosting.ContextMenu.MenuItems.Add("To DAT", AddressOf PostToDAT)
            ' This target is offered only when the user's company ID is 4 or less, the same test
            ' UpdateUI applies to the invite item.
            If pobjUser.CompanyID <= 4 Then lnkNewPosting.ContextMenu.MenuItems.Add("To TFConnect Load Board", AddressOf PostToTFCLoadBoard)

            tflvwBids.MultiSelect = True

            ' Links are stacked with 5 pixels between them; for example, with lnkNewRequest at Top
            ' 10 and Height 20, the response link lands at 35 and, at the same height, the send
            ' link at 60.
            lnkNewResponse.Top = lnkNewRequest.Top + lnkNewRequest.Height + 5
            lnkSendBid.Top = lnkNewResponse.Top + lnkNewResponse.Height + 5
            lnkAcceptBid.Top = lnkSendBid.Top + lnkSendBid.Height + 5
            lnkEditPosting.Top = lnkNewPosting.Top + lnkNewPosting.Height + 5

            mnuCreateResponseFromPost = tflvwPosts.ContextMenu.MenuItems.Add("New Response", New System.EventHandler(AddressOf CreateResponseFromPost))
         End If

         ' Runs in both layouts, chaining the edit, delete and rejection links below wherever the
         ' accept link ended up.
         lnkEditBid.Top = lnkAcceptBid.Top + lnkAcceptBid.Height + 5
         lnkDeleteBid.Top = lnkEditBid.Top + lnkEditBid.Height + 5
         lnkSendRejectionNotification.Top = lnkDeleteBid.Top + lnkDeleteBid.Height + 5

      End Set
   End Property

   Public Sub SetRecipientsDataSet(ByRef objDS As DataSet)
      mobjDSBidRecipients = objDS
   End Sub

   Public ReadOnly Property LoadInvoiceScreenID() As Integer
      Get
         Return mintLoadInvoiceScreenID
      End Get
   End Property


   Public Property ReturnForm() As Object
      Get
         Return mfrmReturnForm
      End Get
      Set(ByVal Value As Object)
         mfrmReturnForm = Value
      End Set
   End Property


   Public Property IsReadOnly() As Boolean
      Get
         Return mbIsReadOnly
      End Get
      Set(ByVal Value As Boolean)
         mbIsReadOnly = Value
      End Set
   End Property

   ''' <summary>
   ''' Counts only the bids list; postings are not included.
   ''' </summary>
   Public ReadOnly Property BidCount() As Integer
      Get
         Return tflvwBids.Items.Count
      End Get
   End Property

   ''' <summary>
   ''' Must be called before any bid action in load mode. The Loads row is read first, so an empty
   ''' Loads table throws before any field changes; a missing invoice throws after mobjLoad and the
   ''' screen ID are already set. Rows.Find needs LoadInvoices to have a primary key matching the
   ''' screen ID. Errors are rethrown to the caller.
   ''' </summary>
   Public Sub SetLoadObject(ByVal objLoad As clsLoad, ByVal intLoadInvoiceScreenID As Integer, bRefreshFromDatabase As Boolean)

      Try

         ' Set the system of measurement variable from the load's DataSet.
         mstrSystemOfMeasurement = CType(objLoad.LoadDataSet.Tables("Loads").Rows(0).Item("SystemOfMeasurement"), String)

         mintLoadInvoiceScreenID = intLoadInvoiceScreenID
         mobjLoad = objLoad

         mobjDRLoadInvoice = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)
         If mobjDRLoadInvoice Is Nothing Then Throw New Exception("Load invoice could not be found.")

         ' Passing False defers the fetch, for a caller that will call RefreshFromDatabase itself,
         ' for instance with a DataSet it already holds.
         If bRefreshFromDatabase Then RefreshFromDatabase()

      Catch objException As Exception
         Throw objException
      End Try

   End Sub


   ''' <summary>
   ''' Switches the control to quote mode; from here on every branch that tests mobjQuote takes the
   ''' quote path, even if a load was set before. The CustomerOrders table must have at least one
   ''' row, or this throws and is rethrown.
   ''' </summary>
   Public Sub SetQuoteObject(ByRef objQuote As clsQuote, bRefreshFromDatabase As Boolean)

      Try

         ' Set the system of measurement variable from the load's DataSet.
         mstrSystemOfMeasurement = CType(objQuote.QuoteDataSet.Tables("CustomerOrders").Rows(0).Item("SystemOfMeasurement"), String)

         mobjQuote = objQuote

         If bRefreshFromDatabase Then RefreshFromDatabase()

      Catch objException As Exception
         Throw objException
      End Try

   End Sub


   ''' <summary>
   ''' With a DataSet argument the service call is skipped and that data is displayed, which
   ''' lnkSendBid_LinkClicked uses after UpdateBidValues. Without one, bids are fetched by load and
   ''' invoice, or by customer order in quote mode. Errors are shown, not thrown, and UpdateUI runs
   ''' in every case.
   ''' </summary>
   Public Sub RefreshFromDatabase(Optional objDSBids As DataSet = Nothing)

      Dim objBO As IBids

      Try

         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         If objDSBids Is Nothing Then
            ' Retrieve the bid information this control is supposed to display.
            If mobjQuote Is Nothing Then
               ' Load mode passes the invoice's LoadID and LoadInvoiceID and 0 for the customer
               ' order; quote mode below passes 0 for both load keys and the quote's
               ' CustomerOrderID.
               mobjDSBids = objBO.GetBids(pRequestSettings,
                                          pobjUser.CompanyID,
                                          pobjUser.SubscriberID,
                                          Nz(mobjDRLoadInvoice.Item("LoadID"), 0),
                                          0,
                                          Nz(mobjDRLoadInvoice.Item("LoadInvoiceID"), 0))
            Else
               mobjDSBids = objBO.GetBids(pRequestSettings,
                                          pobjUser.CompanyID,
                                          pobjUser.SubscriberID,
                                          0,
                                          mobjQuote.QuoteDataSet.Tables("CustomerOrders").Rows(0).Item("CustomerOrderID"),
                                          0)
            End If
         Else
            mobjDSBids = objDSBids
         End If

         With tflvwBids
            ' Column definitions are rebuilt before each rebind so the list columns match the
            ' fields read from the new rows.
            Call SetupColumnHeaders("tflvwBids")
            ' Rows typed 'Bid' or 'Rateshop Bid' go to the bids list, keyed by BidScreenID;
            ' handlers later pass each item's Tag to GetItem to get its DataRow back.
            .SetDataTable(mobjDSBids.Tables(0).Select("BidType IN ('Bid', 'Rateshop Bid')"), New String() {"BidScreenID"})
         End With

         With tflvwPosts
            Call SetupColumnHeaders("tflvwPosts")
            ' Only 'Post' rows reach the postings list; a row with any other BidType appears in
            ' neither list.
            .SetDataTable(mobjDSBids.Tables(0).Select("BidType = 'Post'"), New String() {"BidScreenID"})
         End With

         RaiseEvent BidListUpdated(Me)

      Catch objEx As Exception
         Call ShowErrorMsg(objEx, False)
      Finally
         objBO = Nothing
         Call UpdateUI()
      End Try

   End Sub


   ''' <summary>
   ''' Returns an unsaved bid DataSet for the current load invoice or quote, with one new Bids row
   ''' and an empty BidRecipients table. Only 'Bid' or 'Post' is accepted, compared without regard
   ''' to case. Callers take Rows(0) as the new row, so the DataSet that GetBid returns for ID -1
   ''' must contain no Bids rows. Errors are rethrown, with UpdateUI still run.
   ''' </summary>
   Public Function CreateNewBid(ByVal strBidType As String) As DataSet

      Dim objDSBid As DataSet
      Dim objDRNew As DataRow
      Dim objPrimaryKey(0) As DataColumn
      Dim intNewBidID As Integer

      Try

         If strBidType <> "Bid" And strBidType <> "Post" Then Throw New Exception("Bid type must be 'Bid' or 'Post'.")

         ' Get a handle to the bid BO.
         objDSBid = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids).GetBid(pRequestSettings,
                                                                                                                        pobjUser.CompanyID,
                                                                                                                        pobjUser.SubscriberID,
                                                                                                                        -1)

         ' Create a new bid record.
         objDRNew = objDSBid.Tables("Bids").NewRow()
         ' The row is added to the table before its fields are filled; each field below is set on
         ' the attached row.
         objDSBid.Tables("Bids").Rows.Add(objDRNew)

         With objDRNew
            ' BidID 0 marks the row as new; PostToTFCLoadBoard reads the ID that SaveBid returns
            ' for it.
            .Item("BidID") = 0
            If mobjQuote Is Nothing Then
               .Item("LoadID") = mobjDRLoadInvoice.Item("LoadID")
               .Item("LoadInvoiceID") = mobjDRLoadInvoice.Item("LoadInvoiceID")
               .Item("CustomerOrderID") = 0
            Else
               .Item("LoadID") = 0
               .Item("LoadInvoiceID") = 0
               .Item("CustomerOrderID") = mobjQuote.QuoteDataSet.Tables("CustomerOrders").Rows(0).Item("CustomerOrderID")
            End If
            .Item("BidType") = strBidType
         End With

         ' Update the related bid values (i.e. bill to, carrier, service).
         If mobjQuote Is Nothing Then
            ' The load version also receives the invoice screen ID, which the quote version does
            ' not take.
            Call mobjLoad.UpdateBidValues(objDSBid, mintLoadInvoiceScreenID)
         Else
            Call mobjQuote.UpdateBidValues(objDSBid)
         End If

         ' Add a bid recipients table to the new bid DataSet that has a primary key
         objDSBid.Tables.Add(New DataTable("BidRecipients"))

         ' The bid form fills this table with recipients; BidRecipientScreenID auto-increments
         ' from 1 and serves as the primary key, so each added recipient row gets its own local
         ' key.
         With objDSBid.Tables("BidRecipients")
            .Columns.Add("AgentContactID", Type.GetType("System.Int32"))
            .Columns.Add("AgentContactServiceID", Type.GetType("System.Int32"))
            .Columns.Add("AgentContactServiceDescription", Type.GetType("System.String"))
            .Columns.Add("AgentContactName", Type.GetType("System.String"))
            .Columns.Add("AgentContactCode", Type.GetType("System.String"))
            .Columns.Add("AgentContactPersonName", Type.GetType("System.String"))
            .Columns.Add("AgentContactPersonEmail", Type.GetType("System.String"))
            .Columns.Add("AgentContactPersonPhone", Type.GetType("System.String"))
            .Columns.Add("AgentContactPersonFax", Type.GetType("System.String"))
            .Columns.Add("DeliveryMethod", Type.GetType("System.String"))
            .Columns.Add("PayloadResourceScreenID", Type.GetType("System.Int32"))
            objPrimaryKey(0) = .Columns.Add("BidRecipientScreenID", Type.GetType("System.Int32"))
            .Columns("BidRecipientScreenID").AutoIncrement = True
            .Columns("BidRecipientScreenID").AutoIncrementSeed = 1
            .PrimaryKey = objPrimaryKey
         End With

         ' Return the new bid DataSet.
         Return objDSBid

      Catch objException As Exception
         Throw objException
      Finally
         objPrimaryKey = Nothing
         ' Runs on success and on failure, so link states match the current selection either way.
         Call UpdateUI()
      End Try

   End Function


   ''' <summary>
   ''' Recomputes link and menu states from IsReadOnly and the current selections: read-only
   ''' disables every link; send and send-rejection accept one or more selected bids, while accept,
   ''' edit and delete need exactly one. Handlers and the lists' MouseUp call it after changes.
   ''' </summary>
   Public Sub UpdateUI()
      lnkNewRequest.Enabled = Not IsReadOnly
      lnkNewResponse.Enabled = Not IsReadOnly
      lnkSendBid.Enabled = Not IsReadOnly And (tflvwBids.SelectedItems.Count >= 1)
      lnkAcceptBid.Enabled = Not IsReadOnly And tflvwBids.SelectedItems.Count = 1
      lnkEditBid.Enabled = Not IsReadOnly And tflvwBids.SelectedItems.Count = 1
      lnkDeleteBid.Enabled = Not IsReadOnly And tflvwBids.SelectedItems.Count = 1
      lnkSendRejectionNotification.Enabled = Not IsReadOnly And tflvwBids.SelectedItems.Count >= 1

      lnkNewPosting.Enabled = Not IsReadOnly
      lnkEditPosting.Enabled = Not IsReadOnly And tflvwPosts.SelectedItems.Count = 1

      ' The sent, unsent and rejection items show for any non-empty bid selection, and the
      ' response item only for exactly one posting.
      If mnuMarkAsSent IsNot Nothing Then mnuMarkAsSent.Visible = tflvwBids.SelectedItems.Count > 0
      If mnuMarkAsUnsent IsNot Nothing Then mnuMarkAsUnsent.Visible = tflvwBids.SelectedItems.Count > 0
      If mnuCreateResponseFromPost IsNot Nothing Then mnuCreateResponseFromPost.Visible = tflvwPosts.SelectedItems.Count = 1
      If mnuRecordRejectionNotification IsNot Nothing Then mnuRecordRejectionNotification.Visible = tflvwBids.SelectedItems.Count > 0
      If mnuClearRejectionNotification IsNot Nothing Then mnuClearRejectionNotification.Visible = tflvwBids.SelectedItems.Count > 0

      ' Example: company ID 3 with one posting selected shows the item; company ID 5, or two
      ' postings selected, hides it.
      If mnuInviteToPost IsNot Nothing Then mnuInviteToPost.Visible = tflvwPosts.SelectedItems.Count = 1 And pobjUser.CompanyID <= 4
   End Sub


   ''' <summary>
   ''' Sets up the column headers on construction, so both lists show columns before any data is
   ''' loaded.
   ''' </summary>
   Private Sub InitializeControl()

      Call SetupColumnHeaders("tflvwBids")
      Call SetupColumnHeaders("tflvwPosts")

   End Sub


   ''' <summary>
   ''' Defines the columns for the list named by the argument: field name, header text, width,
   ''' alignment and a format key. Any other name matches no case and does nothing.
   ''' </summary>
   Private Sub SetupColumnHeaders(ByVal str As String)

      Select Case str

         Case "tflvwBids"

            With tflvwBids
               .TFClear()
               .TFAddColumn("BillToContactCode", "Bill To", 80, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactCode", "Carrier", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactServiceDescription", "Service", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("BidAmount", "Amount", 80, HorizontalAlignment.Center, "c")
               .TFAddColumn("BidState", "Status", 80, HorizontalAlignment.Center, "")
               .TFAddColumn("SentDate", "Sent", 100, HorizontalAlignment.Left, "TFDateTime")
               .TFAddColumn("ReceivedDate", "Received", 100, HorizontalAlignment.Left, "TFDateTime")
               .TFAddColumn("DeliveryMethod", "Delivery", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactPersonName", "Name", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactPersonEmail", "Email", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactPersonPhone", "Phone", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("AgentContactPersonFax", "Fax", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Left, "TFDateTime")
               .TFAddColumn("RejectionNotificationSentDate", "Rej. Ntf. Sent", 100, HorizontalAlignment.Left, "TFDateTime")
            End With

         Case "tflvwPosts"

            With tflvwPosts
               .TFClear()
               .TFAddColumn("AgentContactPersonName", "Posted To", 120, HorizontalAlignment.Left, "")
               .TFAddColumn("BidID", "Ref ID", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("BidStatus", "Status", 100, HorizontalAlignment.Center, "")
               .TFAddColumn("NumberOfBidsReceived", "Bids Recvd", 100, HorizontalAlignment.Center, "")
               .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
               .TFAddColumn("CreatedDate", "Created", 120, HorizontalAlignment.Left, "TFDateTime")
            End With

      End Select

   End Sub

   ''' <summary>
   ''' Creates a 'Post' bid and opens the posting form for that target; this method saves nothing
   ''' itself and only reloads the lists when the form returns OK.
   ''' </summary>
   Private Sub PostToInternetTruckstop(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim objPostIT As frmPostInternetTruckstop
      Dim objDSBid As DataSet

      Try

         ' Retrieve a new bid DataSet.
         objDSBid = CreateNewBid("Post")
         ' This text is what lnkEditPosting_LinkClicked later switches on to reopen the matching
         ' form, so it must equal that Case label.
         objDSBid.Tables("Bids").Rows(0).Item("AgentContactPersonName") = "Internet Truckstop"

         objPostIT = New frmPostInternetTruckstop(mstrSystemOfMeasurement,
                                                  mobjQuote,
                                                  mobjLoad,
                                                  mintLoadInvoiceScreenID)
         objPostIT.SetBidDataset(objDSBid)
         objPostIT.ReturnForm = ReturnForm
         If objPostIT.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then RefreshFromDatabase()

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here,
         ' whether the flow succeeded or failed.
         If objPostIT IsNot Nothing Then objPostIT.Dispose()
         objPostIT = Nothing
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Same flow as the other posting targets: new 'Post' bid, labelled with the target's name,
   ''' handed to its own form, then a reload on OK.
   ''' </summary>
   Private Sub PostToGetLoaded(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim objBO As IBids
      Dim objPostIT As frmPostGetLoaded
      Dim objDSBid As DataSet

      Try

         ' Get a handle to the bid BO.
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' Retrieve a new bid DataSet.
         objDSBid = CreateNewBid("Post")
         objDSBid.Tables("Bids").Rows(0).Item("AgentContactPersonName") = "GetLoaded"

         objPostIT = New frmPostGetLoaded(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
         objPostIT.SetBidDataset(objDSBid)
         objPostIT.ReturnForm = ReturnForm
         If objPostIT.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then RefreshFromDatabase()

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objPostIT IsNot Nothing Then objPostIT.Dispose()
         objPostIT = Nothing
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Same posting flow for another target; the label written below must match its Case in
   ''' lnkEditPosting_LinkClicked.
   ''' </summary>
   Private Sub PostToDAT(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim objPostIT As frmPostDAT
      Dim objDSBid As DataSet

      Try

         ' Retrieve a new bid DataSet.
         objDSBid = CreateNewBid("Post")
         objDSBid.Tables("Bids").Rows(0).Item("AgentContactPersonName") = "DAT"

         objPostIT = New frmPostDAT(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
         objPostIT.SetBidDataset(objDSBid)
         objPostIT.ReturnForm = ReturnForm
         If objPostIT.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then RefreshFromDatabase()

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objPostIT IsNot Nothing Then objPostIT.Dispose()
         objPostIT = Nothing
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Uses the general bid form in the same mode as new requests. On OK it saves the bid, then
   ''' records a board posting under the returned bid ID; these are two separate service calls, so a
   ''' failure in the second leaves the saved bid without its posting record.
   ''' </summary>
   Private Sub PostToTFCLoadBoard(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim objDS As DataSet
      Dim objBO As IBids
      Dim intBidID As Integer
      Dim objPostIT As frmBid

      Try

         ' Retrieve a new bid DataSet.
         objDS = CreateNewBid("Post")
         objDS.Tables("Bids").Rows(0).Item("AgentContactPersonName") = "TFC Load Board"

         objPostIT = New frmBid(True, mstrSystemOfMeasurement)
         objPostIT.ReturnForm = ReturnForm
         ' Exit Sub inside the Try still runs the Finally block, so the form is disposed and
         ' UpdateUI runs.
         If Not objPostIT.SetBidDataSet(objDS) Then Exit Sub

         objPostIT.Modify()
         If objPostIT.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

            objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

            ' Save the new bid record.
            intBidID = objBO.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDS, pobjUser.UserName)

            ' Save the new load board posting record.
            objBO.SaveLoadBoardPosting(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, intBidID, True, "", pobjUser.UserName)

            Call RefreshFromDatabase()

         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objPostIT IsNot Nothing Then objPostIT.Dispose()
         objPostIT = Nothing
         Call UpdateUI()
      End Try

   End Sub


   ''' <summary>
   ''' Same posting flow for another target; the label it writes is matched again when the posting
   ''' is edited.
   ''' </summary>
   Private Sub PostTo104Marketplace(ByVal sender As Object, ByVal e As System.EventArgs)

      Dim objPostIT As frmPost104MarketplaceLoad
      Dim objDSBid As DataSet

      Try

         ' Retrieve a new bid DataSet.
         objDSBid = CreateNewBid("Post")
         objDSBid.Tables("Bids").Rows(0).Item("AgentContactPersonName") = "10-4 Marketplace"

         objPostIT = New frmPost104MarketplaceLoad(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
         objPostIT.SetBidDataset(objDSBid)
         objPostIT.ReturnForm = ReturnForm
         If objPostIT.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then RefreshFromDatabase()

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objPostIT IsNot Nothing Then objPostIT.Dispose()
         objPostIT = Nothing
         Call UpdateUI()
      End Try

   End Sub


   ''' <summary>
   ''' Lets a host force the layout pass without an actual size change.
   ''' </summary>
   Public Sub ResizeControl()
      Call OnResize(New System.EventArgs)
   End Sub


   ''' <summary>
   ''' Each dimension is laid out only when the control is at least its minimum size. Link panels
   ''' are pinned to the right of their pages and the lists fill the rest: with pagBids.Width 600
   ''' and panBidLinks.Width 120, the panel Left is 472 and the list width is 472 - 4 = 468. Any
   ''' exception is discarded, so layout errors leave the previous sizes.
   ''' </summary>
   Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
      Try

         MyBase.OnResize(e)

         If Me.Width >= MinimumSize.Width Then
            tabBids.Width = Me.Width - tabBids.Left
            tflvwBids.Left = 2
            tflvwPosts.Left = 2
            panBidLinks.Left = pagBids.Width - panBidLinks.Width - 8
            tflvwBids.Width = panBidLinks.Left - (tflvwBids.Left * 2)
            panPostingLinks.Left = pagPosts.Width - panPostingLinks.Width - 2
            tflvwPosts.Width = panPostingLinks.Left - (tflvwPosts.Left * 2)
         End If

         If Me.Height >= MinimumSize.Height Then
            tabBids.Height = Me.Height - tabBids.Top
            tflvwBids.Height = pagBids.Height - tflvwBids.Top
            tflvwPosts.Height = pagPosts.Height - tflvwPosts.Top
         End If

      Catch objEx As Exception
      End Try
   End Sub


   ''' <summary>
   ''' A relayout runs on every tab change so the newly shown page is sized; the preview report is
   ''' rendered only on the first visit, until a host resets PreviewShown.
   ''' </summary>
   Private Sub tabBids_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabBids.SelectedIndexChanged

      OnResize(e)

      If tabBids.SelectedTab.Name = "pagPreview" Then
         If Not mbPreviewShown Then Call PrintBidRequest(True)
      End If

   End Sub

   ''' <summary>
   ''' Renders the bid-request report for the current quote or load invoice, in the preview tab's
   ''' viewer or to print. BidID is always 0 here, and only one of the invoice and customer-order
   ''' IDs is filled. An unsaved quote or invoice (ID 0) stops with a message; errors are shown, not
   ''' thrown.
   ''' </summary>
   Public Sub PrintBidRequest(ByVal bPreview As Boolean)
      Dim objBO As IReports
      Dim objReportParameters As Collection
      Dim intBidID As Integer
      Dim intLoadInvoiceID As Integer
      Dim intCustomerOrderID As Integer

      Try

         ' Get a reference to the reports BO.
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IReports,BridaLin"))

         objReportParameters = New Collection

         intBidID = 0

         If Not mobjQuote Is Nothing Then
            intCustomerOrderID = mobjQuote.QuoteID
            If intCustomerOrderID = 0 Then Throw New Exception(IIf(bPreview, "Preview", "Print") & " is not available because this quote has not been saved yet.")
         ElseIf Not mobjDRLoadInvoice Is Nothing Then
            intLoadInvoiceID = Nz(mobjDRLoadInvoice.Item("LoadInvoiceID"), 0)
            If intLoadInvoiceID = 0 Then Throw New Exception(IIf(bPreview, "Preview", "Print") & " is not available because this freight bill has not been saved yet.")
         Else
            Throw New Exception(IIf(bPreview, "Preview", "Print") & " is not available because there is no quote or freight bill.")
         End If

         ' The parent is cast to frmBids, so hosting this control on any other form fails here
         ' with a cast error that is shown to the user.
         If CType(ParentForm, frmBids).ReturnForm.Name = "frmQuote" Then
            If CType(CType(ParentForm, frmBids).ReturnForm, frmQuote).Modified Then
               ' Answering No leaves mbPreviewShown False, so the preview is tried again on the
               ' next tab visit.
               If MsgBox("There are unsaved changes on the quote you are working on which will not appear on this bid. Do you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If
         End If

         ' Get the report DataRow.
         With objBO.GetReport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, "BidRequest", pobjUser.UserName)
            ' The report's file, path, type, title and key come from the first row the reports
            ' service returns.
            If .Tables(0).Rows.Count = 0 Then Throw New Exception("Could not find report information for Bid Request.")

            objReportParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
            objReportParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
            objReportParameters.Add(New clsReportParameter("@BidID", intBidID.ToString, "Number"))
            objReportParameters.Add(New clsReportParameter("@LoadInvoiceID", intLoadInvoiceID.ToString, "Number"))
            objReportParameters.Add(New clsReportParameter("@CustomerOrderID", intCustomerOrderID.ToString, "Number"))
            objReportParameters.Add(New clsReportParameter("@SpecialComments", "", "Text"))
            objReportParameters.Add(New clsReportParameter("@ShowDetailedAddressInfo", IIf(mbShowDetailedAddressInfo, "1", "0"), "Number"))

            ' Print the report.
            With .Tables(0).Rows(0)
               ' If PrintReport returns False the method exits before setting the flag, so the
               ' preview can be retried.
               If Not pfrmMDIMain.PrintReport("Print", Nz(.Item("ReportFileName")), Nz(.Item("ReportFilePath")), Nz(.Item("ReportType")), Nz(.Item("ReportTitle")), objReportParameters, bPreview, Nz(.Item("ReportKey")), ctlViewer, False, "", "") Then Exit Sub
            End With
         End With

         If bPreview Then mbPreviewShown = True

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      End Try

   End Sub

   ''' <summary>
   ''' Activation opens the edit form only when the edit link is enabled, so a read-only control or
   ''' a multiple selection does nothing.
   ''' </summary>
   Private Sub tflvwBids_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwBids.ItemActivate
      If lnkEditBid.Enabled Then Call lnkEditBid_LinkClicked(lnkEditBid, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkEditBid.Links(0)))
   End Sub

   Private Sub tflvwPosts_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwPosts.ItemActivate
      ' Same guard for postings, using the edit-posting link's state.
      If lnkEditPosting.Enabled Then Call lnkEditPosting_LinkClicked(lnkEditBid, New System.Windows.Forms.LinkLabelLinkClickedEventArgs(lnkEditPosting.Links(0)))
   End Sub

   ''' <summary>
   ''' Selection changes made with the mouse refresh the link and menu states here.
   ''' </summary>
   Private Sub tflvw_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tflvwBids.MouseUp, tflvwPosts.MouseUp
      Call UpdateUI()
   End Sub

   ''' <summary>
   ''' Saves one request DataSet, which can hold many recipients, in a single service call, and
   ''' reloads the lists only when the service returns True. The function returns True whenever no
   ''' exception occurred, whatever the service returned, and False after showing an error.
   ''' </summary>
   Public Function SaveNewBidRequests(ByRef objDSBid As DataSet) As Boolean
      Dim objBidBO As IBids

      Try

         Cursor.Current = Cursors.WaitCursor

         objBidBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' Save the bid requests.
         If objBidBO.SaveNewBidRequests(pRequestSettings,
                                        pobjUser.CompanyID,
                                        pobjUser.SubscriberID,
                                        objDSBid,
                                        pobjUser.UserName) Then Call RefreshFromDatabase()
         Return True

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
         Return False
      Finally
         Cursor.Current = Cursors.Default
      End Try

   End Function

   ''' <summary>
   ''' New requests are saved through SaveNewBidRequests, not SaveBid; the DataSet is disposed in
   ''' Finally once the form is done with it.
   ''' </summary>
   Private Sub lnkNewRequest_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewRequest.LinkClicked

      Dim objDS As DataSet
      Dim objBid As frmBid

      Try

         ' Retrieve a new bid DataSet.
         objDS = CreateNewBid("Bid")

         objBid = New frmBid(True, mstrSystemOfMeasurement)
         objBid.ReturnForm = ReturnForm
         ' When the form refuses the DataSet the method exits; Finally still disposes both
         ' objects.
         If Not objBid.SetBidDataSet(objDS) Then Exit Sub

         objBid.Modify()
         If objBid.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
            Call SaveNewBidRequests(objDS)
         End If
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objBid IsNot Nothing Then objBid.Dispose()
         If objDS IsNot Nothing Then objDS.Dispose()
         Call UpdateUI()
      End Try

   End Sub


   ''' <summary>
   ''' Pops up the posting-target menu built by the IsRouter setter. Width / 2 is a floating-point
   ''' division narrowed to Integer with banker's rounding, so a width of 75 gives 37.5, stored as
   ''' 38.
   ''' </summary>
   Private Sub lnkNewPosting_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewPosting.LinkClicked
      Dim ptp As Point

      Try
         ptp = New Point(lnkNewPosting.Width / 2, lnkNewPosting.Height / 2)
         lnkNewPosting.ContextMenu.Show(lnkNewPosting, ptp)
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Deletes the single selected bid after confirmation, reloads, and selects the bid now at the
   ''' same position. DefaultButton2 makes No the default answer in every prompt. Deleting the
   ''' accepted bid also refreshes the return form afterwards.
   ''' </summary>
   Private Sub lnkDeleteBid_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteBid.LinkClicked

      Dim objBID As IBids
      Dim intBidID As Integer
      Dim intListViewIndex As Integer
      Dim intIndexToSelect As Integer
      Dim bIsAcceptedBid As Boolean = False

      Try

         If tflvwBids.SelectedItems.Count <> 1 Then Exit Sub

         ' Get a handle to the bid BO.
         objBID = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' The position is saved before the reload, because the list is rebuilt and the old item
         ' is gone.
         intListViewIndex = tflvwBids.SelectedItems(0).Index
         intBidID = CType(tflvwBids.GetItem(CType(tflvwBids.SelectedItems(0).Tag, String)).Item("BidID"), Integer)

         ' Late-bound call on ReturnForm; its result is converted to Boolean.
         If CType(ReturnForm.CheckForAcceptedBid(intBidID), Boolean) Then
            ' If the bid deleted is the accepted bid, a refresh will be required at the end.

            If TypeOf ReturnForm Is frmShipmentRouter Then
               If MsgBox("You are deleting the currently accepted bid, which will require this screen to be refreshed. Are you sure you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
               bIsAcceptedBid = True
            Else
               If MsgBox("You are deleting the currently accepted bid. Are you sure you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
               bIsAcceptedBid = True
            End If
         Else
            If MsgBox("Are you sure you want to delete this bid?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
         End If

         Call objBID.DeleteBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intBidID, pobjUser.UserName)
         Call RefreshFromDatabase()
         If bIsAcceptedBid Then Call ReturnForm.RefreshReturnForm()
         If tflvwBids.Items.Count > 0 Then
            ' Clamps to the new last item: with 5 bids and index 4 deleted, 4 items remain, 4
            ' exceeds 3, so index 3 is selected.
            If intListViewIndex > tflvwBids.Items.Count - 1 Then
               intIndexToSelect = tflvwBids.Items.Count - 1
            Else
               intIndexToSelect = intListViewIndex
            End If
            tflvwBids.Items(intIndexToSelect).Selected = True
            tflvwBids.Items(intIndexToSelect).EnsureVisible()
         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         objBID = Nothing
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Under a router parent, routing runs for the bid, then each grid member whose BidID matches is
   ''' assigned as carrier; no match raises an error after routing has already run. Other hosts
   ''' accept through the late-bound ReturnForm.AcceptBid.
   ''' </summary>
   Private Sub lnkAcceptBid_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAcceptBid.LinkClicked

      Dim intBidID As Integer
      Dim objLI As ctlTFGridMember
      Dim bFound As Boolean
      Dim frm As frmShipmentRouter

      Try

         Cursor.Current = Cursors.WaitCursor

         If tflvwBids.SelectedItems.Count <> 1 Then Exit Sub

         intBidID = Nz(tflvwBids.GetItem(CType(tflvwBids.SelectedItems(0).Tag, String)).Item("BidID"), 0)

         If TypeOf ParentForm Is frmShipmentRouter Then
            frm = CType(ParentForm, frmShipmentRouter)
            frm.PerformRouting(True, intBidID)
            bFound = False
            ' Every matching member is assigned, not only the first.
            For Each objLI In frm.panContactServices.GridMembers
               If CType(objLI, ctlTFContactService).BidID = intBidID Then
                  CType(objLI, ctlTFContactService).AssignCarrier(objLI)
                  bFound = True
               End If
            Next objLI
            frm = Nothing
            If Not bFound Then Throw New Exception("The selected bid cannot be accepted. Please check and make sure it has a carrier specified.")
         Else
            Call ReturnForm.AcceptBid(intBidID)
         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         Cursor.Current = Cursors.Default
         Call UpdateUI()
      End Try

   End Sub

   ''' <summary>
   ''' Reloads the bid from the service by BidID instead of editing the list row, and saves it with
   ''' SaveBid when the form returns OK. The form's ReturnForm is the parent form here, unlike the
   ''' creation flows, which pass ReturnForm.
   ''' </summary>
   Private Sub lnkEditBid_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditBid.LinkClicked

      Dim objBid As frmBid
      Dim intBidID As Integer
      Dim objBO As IBids
      Dim objDS As DataSet

      Try

         If tflvwBids.SelectedItems.Count <> 1 Then Exit Sub

         intBidID = Nz(tflvwBids.GetItem(CType(tflvwBids.SelectedItems(0).Tag, String)).Item("BidID"), 0)

         ' Get a handle to the bid BO.
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' Get the bid DataSet.
         objDS = objBO.GetBid(pRequestSettings,
                              pobjUser.CompanyID,
                              pobjUser.SubscriberID,
                              intBidID)

         objBid = New frmBid(False, mstrSystemOfMeasurement)
         objBid.ReturnForm = ParentForm
         objBid.SetBidDataSet(objDS)
         If objBid.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
            intBidID = objBO.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDS, pobjUser.UserName)
            Call RefreshFromDatabase()
         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objBid IsNot Nothing Then objBid.Dispose()
         objBO = Nothing
         If objDS IsNot Nothing Then objDS.Dispose()
      End Try

   End Sub

   ''' <summary>
   ''' Sends the selected bids. It requires the return form to be saved, refreshes the bids through
   ''' UpdateBidValues, reselects them by ID and aborts if any is gone or has a delivery method
   ''' other than the two handled. After a confirmation for bids already sent, email bids go through
   ''' the email form with a PDF bid request and the others through SendConnectBids. Each send path
   ''' has its own error handler, so a failure in one does not stop the other.
   ''' </summary>
   Private Sub lnkSendBid_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSendBid.LinkClicked

      Dim objLVI As ListViewItem
      Dim objDR As DataRow
      Dim eDialogResult As System.Windows.Forms.DialogResult
      Dim intBidID As Integer
      Dim intNumberOfAlreadySentBids As Integer
      Dim objReportParameters As New Collection
      Dim dsReportParameters As DataSet
      Dim objBO As IBids
      Dim intSentCount As Integer
      Dim aryTag As ArrayList = New ArrayList
      Dim intLoadID As Integer
      Dim intLoadInvoiceID As Integer
      Dim intQuoteID As Integer
      Dim dtNewBidSet As DataTable
      Dim arydrEmailBids() As DataRow
      Dim arydrPrintBids() As DataRow
      Dim dsBids As DataSet
      Dim dsBidItems As DataSet
      Dim intScreenID As Integer

      Try
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         If tflvwBids.SelectedItems.Count = 0 Then Exit Sub
         If mobjQuote IsNot Nothing Then intQuoteID = mobjQuote.QuoteID
         If mobjLoad IsNot Nothing Then intLoadID = mobjLoad.LoadID
         If mobjDRLoadInvoice IsNot Nothing Then intLoadInvoiceID = Nz(mobjDRLoadInvoice.Item("LoadInvoiceID"), 0)

         ' The parent must derive from frmTFBase and its ReturnForm as well; with unsaved changes
         ' there, nothing is sent.
         If CType((CType(ParentForm, frmTFBase)).ReturnForm, frmTFBase).Modified Then Throw New Exception("Changes must be saved before you can send out bids.")

         ' Get handles to the bid record row that is highlighted.
         For Each objLVI In tflvwBids.SelectedItems
            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))
            aryTag.Add(objDR("BidID"))
         Next objLVI

         ' Update the dataset to make sure all related data is current
         dsBids = objBO.UpdateBidValues(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intLoadID, intQuoteID, intLoadInvoiceID, CType(aryTag.ToArray(Type.GetType("System.Int32")), Integer()), pobjUser.UserName)
         Call RefreshFromDatabase(dsBids)

         ' The ListView is getting a new set of Data Rows, we need to tell the control to reselect the items that were selected before the refresh
         ' Loop through the collection of highlighted bid records and get the highlighted bid record.
         With tflvwBids
            For Each objLVI In .Items
               objDR = .GetItem(CType(objLVI.Tag, String))
               For Each intBidID In aryTag
                  ' Compares a boxed column value with an Integer, resolved at run time; Exit For
                  ' stops after the first match for the item.
                  If objDR("BidID") = intBidID Then objLVI.Selected = True : Exit For
               Next intBidID
            Next objLVI
         End With

         ' Example: 3 bids selected, one removed elsewhere meanwhile, 2 reselected; the counts
         ' differ and nothing is sent.
         If aryTag.Count <> tflvwBids.SelectedItems.Count Then Throw New Exception("At least one of the bids you selected is no longer available.")

         ' Append all the selected rows to a new table
         dtNewBidSet = mobjDSBids.Tables(0).Clone

         ' Loop through the highlighted records
         For Each objLVI In tflvwBids.SelectedItems

            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))

            ' Create a dataset to keep all the bid records
            If Nz(objDR.Item("DeliveryMethod")) <> "Email" And Nz(objDR.Item("DeliveryMethod")) <> "CONNECT!" Then Throw New Exception("Bids with delivery method '" & Nz(objDR("DeliveryMethod")) & "' currently require manual action to send." & vbNewLine & "Please call or fax the carrier and then select 'Mark As Sent' from the right-click menu.")

            ' A DataRow belongs to one table, so its values are copied into a new row of the clone
            ' instead of adding the list's row.
            dtNewBidSet.Rows.Add(objDR.ItemArray())

            ' Check to see if we had already sent this bid before
            If Nz(objDR.Item("SentDateInt"), 0) > 0 Then intNumberOfAlreadySentBids = intNumberOfAlreadySentBids + 1

         Next objLVI

         ' Check to see if some have already been sent before.
         If intNumberOfAlreadySentBids > 0 Then

            ' Display an appropriate message depending on how many were already sent
            If tflvwBids.SelectedItems.Count = 1 Then
               eDialogResult = MsgBox("This bid has been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            ElseIf intNumberOfAlreadySentBids = 1 Then
               eDialogResult = MsgBox(intNumberOfAlreadySentBids & " of these bids has been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            Else
               eDialogResult = MsgBox(intNumberOfAlreadySentBids & " of these bids have been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            End If

            If eDialogResult = MsgBoxResult.No Then Exit Sub
         End If

         Try
            ' Get any email bids.
            arydrEmailBids = dtNewBidSet.Select("DeliveryMethod = 'Email'")

            ' Report parameters use BidID 0 with the current invoice and quote IDs; the email form
            ' receives them as a DataSet built by GetReportParametersDataSet.
            If arydrEmailBids.Length > 0 Then
               ' Compose the report parameters collection.
               objReportParameters.Add(New clsReportParameter("@CompanyID", pobjUser.CompanyID.ToString, "Number"))
               objReportParameters.Add(New clsReportParameter("@SubscriberID", pobjUser.SubscriberID.ToString, "Number"))
               objReportParameters.Add(New clsReportParameter("@BidID", "0", "Number"))
               objReportParameters.Add(New clsReportParameter("@LoadInvoiceID", intLoadInvoiceID.ToString, "Number"))
               objReportParameters.Add(New clsReportParameter("@CustomerOrderID", intQuoteID.ToString, "Number"))
               objReportParameters.Add(New clsReportParameter("@SpecialComments", "", "Text"))
               objReportParameters.Add(New clsReportParameter("@ShowDetailedAddressInfo", IIf(mbShowDetailedAddressInfo, "1", "0"), "Number"))
               dsReportParameters = clsReportParameter.GetReportParametersDataSet(objReportParameters)
               objReportParameters = Nothing

               Dim ofrmEmail As frmSendEmail
               ofrmEmail = New frmSendEmail

               dsBids = New DataSet
               ' The new table copies the schema of the selected rows' table, then receives copies
               ' of their values.
               dsBids.Tables.Add(arydrEmailBids(0).Table.Clone)

               For Each objDR In arydrEmailBids
                  dsBids.Tables(0).Rows.Add(objDR.ItemArray)
               Next objDR

               ofrmEmail.EmailMethod = frmSendEmail.eEmailMethod.BidEmail
               ofrmEmail.Bids = dsBids
               ofrmEmail.Bids_AllowOnlineBidSubmission = mbAllowOnlineBidSubmission
               ofrmEmail.ReturnForm = ReturnForm
               ' The recipient field is locked and the To link disabled, so mail goes only to the
               ' addresses on the bids passed in.
               ofrmEmail.txtEmailTo.AlwaysReadOnly = True
               ofrmEmail.lnkTo.Enabled = False
               ofrmEmail.SetSubject("Request For Quote")
               ofrmEmail.AddAttachment("Bid Request (As Adobe PDF)")
               ofrmEmail.ReportParameters = dsReportParameters
               ofrmEmail.ReportKey = "BidRequest"
               ofrmEmail.ReportExportFormat = BridaLin.IReports.ReportExportFormat.AdobePDF
               ' Display the email form.
               eDialogResult = ofrmEmail.ShowDialog(pfrmMDIMain)
               ofrmEmail.Dispose()
               ofrmEmail = Nothing
            End If
         Catch ex As Exception
            ShowErrorMsg(ex, False)
         End Try

         Try
            ' Get any connect bids.
            arydrPrintBids = dtNewBidSet.Select("DeliveryMethod = 'CONNECT!'")

            ' Bids using the second handled delivery method are sent through the service together
            ' with the order item rows of the current quote or invoice.
            If arydrPrintBids.Length > 0 Then
               dsBids = New DataSet
               dsBids.Tables.Add(arydrPrintBids(0).Table.Clone)

               For Each objDR In arydrPrintBids
                  dsBids.Tables(0).Rows.Add(objDR.ItemArray)
               Next objDR

               dsBidItems = New DataSet
               If mobjQuote IsNot Nothing Then
                  ' Copy brings the quote's item rows; in the load branch Clone brings only the
                  ' schema, and the rows are added one by one.
                  dsBidItems.Tables.Add(mobjQuote.QuoteDataSet.Tables("CustomerOrderItems").Copy)
               ElseIf mobjLoad IsNot Nothing Then
                  dsBidItems.Tables.Add(mobjLoad.LoadDataSet.Tables("LoadOrderItems").Clone)
                  ' The current invoice must be set before CurrentLoadInvoice is read; only its
                  ' item screen IDs are gathered. An ID that Find cannot match leaves Nothing,
                  ' fails on ItemArray, and that error is shown by the inner handler.
                  mobjLoad.SetCurrentLoadInvoice(CType(mobjDRLoadInvoice("LoadInvoiceScreenID"), Integer))
                  For Each intScreenID In mobjLoad.CurrentLoadInvoice.LoadOrderItemScreenIDs
                     dsBidItems.Tables("LoadOrderItems").Rows.Add(mobjLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Find(intScreenID).ItemArray)
                  Next intScreenID
               End If
               objBO.SendConnectBids(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, dsBids, dsBidItems, mbShowDetailedAddressInfo, mbAllowOnlineBidSubmission, pobjUser.UserName)
            End If
         Catch objEx As Exception
            Call ShowErrorMsg(objEx, False)
         End Try

         ' Reloads so new sent dates appear; this runs even when one of the send paths failed.
         Call RefreshFromDatabase()

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         objBO = Nothing
         If dtNewBidSet IsNot Nothing Then dtNewBidSet = Nothing
         If arydrEmailBids IsNot Nothing Then arydrEmailBids = Nothing
         If arydrPrintBids IsNot Nothing Then arydrPrintBids = Nothing
      End Try

   End Sub

   ''' <summary>
   ''' Menu handlers wrap the update methods, which rethrow their errors, so any failure reaches the
   ''' user as a message.
   ''' </summary>
   Private Sub MarkAsSent(ByVal sender As Object, ByVal e As System.EventArgs)

      Try
         Call UpdateBidsSentDate("Sent")
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      End Try

   End Sub

   Private Sub MarkAsUnsent(ByVal sender As Object, ByVal e As System.EventArgs)

      Try
         Call UpdateBidsSentDate("Unsent")
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      End Try

   End Sub

   Private Sub RecordRejectionNotification(ByVal sender As Object, ByVal e As System.EventArgs)

      Try
         Call UpdateRejectionNotificationSentDate("Sent")
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      End Try

   End Sub

   Private Sub ClearRejectionNotification(ByVal sender As Object, ByVal e As System.EventArgs)

      Try
         Call UpdateRejectionNotificationSentDate("Unsent")
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      End Try

   End Sub

   ''' <summary>
   ''' Sets or clears the sent date of each selected bid. The IDs are kept, the lists reloaded, the
   ''' bids reselected by ID and the operation aborted if any is gone. Anything other than "Sent"
   ''' (case-insensitive) clears. Bids are toggled one service call at a time, so a failure midway
   ''' leaves the earlier ones changed; errors are rethrown.
   ''' </summary>
   Private Sub UpdateBidsSentDate(ByVal strSentOrUnsent As String)
      Dim objBO As IBids
      Dim objLVI As ListViewItem
      Dim objDR As DataRow
      Dim objDT As DataTable
      Dim arySentBidIDs As New ArrayList
      Dim intBidID As Integer

      Try

         Cursor.Current = Cursors.WaitCursor

         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         If tflvwBids.SelectedItems.Count = 0 Then Exit Sub

         ' Store the IDs of the selected bids.
         For Each objLVI In tflvwBids.SelectedItems
            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))
            arySentBidIDs.Add(objDR("BidID"))
         Next objLVI

         ' Reloading first brings in changes made elsewhere and reveals bids that no longer exist
         ' before anything is updated.
         Call RefreshFromDatabase()

         ' Reselect the selected bids after the ListView has been refreshed.
         With tflvwBids
            For Each objLVI In .Items
               objDR = .GetItem(CType(objLVI.Tag, String))
               For Each intBidID In arySentBidIDs
                  If objDR("BidID") = intBidID Then objLVI.Selected = True : Exit For
               Next intBidID
            Next objLVI
         End With

         If arySentBidIDs.Count <> tflvwBids.SelectedItems.Count Then Throw New Exception("At least one of the bids you selected is no longer available.")

         ' Append all selected bids to a new datatable
         objDT = mobjDSBids.Tables(0).Clone
         For Each objLVI In tflvwBids.SelectedItems
            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))
            objDT.Rows.Add(objDR.ItemArray())
         Next objLVI

         For Each objDR In objDT.Rows
            If strSentOrUnsent = "Sent" Then
               ' The user's email address is passed along with the new sent state.
               objBO.ToggleBidSentDate(pRequestSettings,
                                       pobjUser.CompanyID,
                                       pobjUser.SubscriberID,
                                       CType(objDR.Item("BidID"), Integer),
                                       True,
                                       pobjUser.EmailAddress,
                                       pobjUser.UserName)
            Else
               objBO.ToggleBidSentDate(pRequestSettings,
                                       pobjUser.CompanyID,
                                       pobjUser.SubscriberID,
                                       CType(objDR.Item("BidID"), Integer),
                                       False,
                                       pobjUser.EmailAddress,
                                       pobjUser.UserName)
            End If
         Next objDR

         Call RefreshFromDatabase()

      Catch objException As Exception
         Throw objException
      Finally
         Cursor.Current = Cursors.Default
      End Try

   End Sub

   ''' <summary>
   ''' Same flow as UpdateBidsSentDate, but toggles the rejection-notification date and passes no
   ''' email address.
   ''' </summary>
   Private Sub UpdateRejectionNotificationSentDate(ByVal strSentOrUnsent As String)
      Dim objBO As IBids
      Dim objLVI As ListViewItem
      Dim objDR As DataRow
      Dim objDT As DataTable
      Dim arySentBidIDs As New ArrayList
      Dim intBidID As Integer

      Try

         Cursor.Current = Cursors.WaitCursor

         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         If tflvwBids.SelectedItems.Count = 0 Then Exit Sub

         ' Store the IDs of the selected bids.
         For Each objLVI In tflvwBids.SelectedItems
            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))
            arySentBidIDs.Add(objDR("BidID"))
         Next objLVI

         Call RefreshFromDatabase()

         ' Reselect the selected bids after the ListView has been refreshed.
         With tflvwBids
            For Each objLVI In .Items
               objDR = .GetItem(CType(objLVI.Tag, String))
               For Each intBidID In arySentBidIDs
                  If objDR("BidID") = intBidID Then objLVI.Selected = True : Exit For
               Next intBidID
            Next objLVI
         End With

         If arySentBidIDs.Count <> tflvwBids.SelectedItems.Count Then Throw New Exception("At least one of the bids you selected is no longer available.")

         ' Append all selected bids to a new datatable
         objDT = mobjDSBids.Tables(0).Clone
         For Each objLVI In tflvwBids.SelectedItems
            objDR = tflvwBids.GetItem(CType(objLVI.Tag, String))
            objDT.Rows.Add(objDR.ItemArray())
         Next objLVI

         For Each objDR In objDT.Rows
            If strSentOrUnsent = "Sent" Then
               objBO.ToggleRejectionNotificationSentDate(pRequestSettings,
                                                         pobjUser.CompanyID,
                                                         pobjUser.SubscriberID,
                                                         CType(objDR.Item("BidID"), Integer),
                                                         True,
                                                         pobjUser.UserName)
            Else
               objBO.ToggleRejectionNotificationSentDate(pRequestSettings,
                                                         pobjUser.CompanyID,
                                                         pobjUser.SubscriberID,
                                                         CType(objDR.Item("BidID"), Integer),
                                                         False,
                                                         pobjUser.UserName)
            End If
         Next objDR

         Call RefreshFromDatabase()

      Catch objException As Exception
         Throw objException
      Finally
         Cursor.Current = Cursors.Default
      End Try

   End Sub

   ''' <summary>
   ''' Created only in the full layout; UpdateUI shows it for exactly one selected posting.
   ''' </summary>
   Dim mnuCreateResponseFromPost As MenuItem
   ' sets a response to load a post
   Private Sub CreateResponseFromPost(ByVal sender As Object, ByVal e As System.EventArgs)
      Dim intPostID As Integer
      Dim objBO As IBids
      Dim objDSPost As DataSet
      Dim objDSResponse As DataSet
      Dim objBid As frmBid
      Dim objDC As DataColumn

      Try

         ' Retrieve the bid ID for the selected post.
         intPostID = tflvwPosts.GetItem(CType(tflvwPosts.SelectedItems(0).Tag, String)).Item("BidID")
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' Retrieve the data for the post.
         objDSPost = objBO.GetBid(pRequestSettings,
                                  pobjUser.CompanyID, pobjUser.SubscriberID, intPostID)
         ' Exactly one bid row must come back for the posting.
         If objDSPost.Tables(0).Rows.Count <> 1 Then Throw New Exception("Could not retrieve posting bid record from database.")

         ' Retrieve a new bid DataSet.
         objDSResponse = CreateNewBid("Bid")
         ' Every column of the new row is overwritten from the posting except the ones reset
         ' below, including the keys CreateNewBid set. Example: posting 812 yields BidID 0,
         ' ParentBidID 812 and ReferenceNumber "812". Any column missing from the posting's table
         ' throws here.
         For Each objDC In objDSResponse.Tables(0).Columns
            Select Case objDC.ColumnName
               Case "BidID"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = 0
               Case "BidType"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = "Bid"
               Case "ParentBidID"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = intPostID
               Case "ReferenceNumber"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = intPostID.ToString
               Case "SentDate", "ReceivedDate"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = DBNull.Value
               Case "DeliveryMethod"
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = DBNull.Value
               Case Else
                  objDSResponse.Tables(0).Rows(0).Item(objDC.ColumnName) = objDSPost.Tables(0).Rows(0).Item(objDC.ColumnName)
            End Select
         Next objDC

         objBid = New frmBid(False, mstrSystemOfMeasurement)
         objBid.ReturnForm = ReturnForm
         ' Exit Sub inside the Try still runs Finally, which disposes the DataSets and the form.
         If Not objBid.SetBidDataSet(objDSResponse) Then Exit Sub

         objBid.Modify()
         If objBid.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
            intPostID = objBO.SaveBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDSResponse, pobjUser.UserName)
            Call RefreshFromDatabase()
         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         objBO = Nothing
         If objDSPost IsNot Nothing Then objDSPost.Dispose()
         If objDSResponse IsNot Nothing Then objDSResponse.Dispose()
         If objBid IsNot Nothing Then objBid.Dispose()
         objDC = Nothing
      End Try

   End Sub
   ''' <summary>
   ''' Set by RenderBidRequest with preview on success; a host can reset it through PreviewShown to
   ''' make the next preview tab visit render again.
   ''' </summary>
   Private mbPreviewShown As Boolean
   Public WriteOnly Property PreviewShown() As Boolean
      Set(ByVal objValue As Boolean)
         mbPreviewShown = objValue
      End Set
   End Property

   Private mbShowDetailedAddressInfo As Boolean = False
   Public WriteOnly Property ShowDetailedAddressInfo() As Boolean
      Set(ByVal objValue As Boolean)
         mbShowDetailedAddressInfo = objValue
      End Set
   End Property

   ''' <summary>
   ''' Passed to the bid email form and to SendConnectBids when bids are sent.
   ''' </summary>
   Private mbAllowOnlineBidSubmission As Boolean = False
   Public WriteOnly Property AllowOnlineBidSubmission() As Boolean
      Set(ByVal objValue As Boolean)
         mbAllowOnlineBidSubmission = objValue
      End Set
   End Property


   ''' <summary>
   ''' Starts True; until IsRouter is set to False, none of the sent, rejection, response or invite
   ''' menu items exist.
   ''' </summary>
   Private mbIsRouter As Boolean = True
   Private mobjDSBidRecipients As DataSet

   ''' <summary>
   ''' Responses are saved directly with SaveBid, unlike requests, which go through
   ''' SaveNewBidRequests.
   ''' </summary>
   Private Sub lnkNewResponse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNewResponse.LinkClicked

      Dim objDS As DataSet
      Dim objBid As frmBid

      Try

         ' Retrieve a new bid DataSet.
         objDS = CreateNewBid("Bid")

         objBid = New frmBid(False, mstrSystemOfMeasurement)
         objBid.ReturnForm = ReturnForm
         If Not objBid.SetBidDataSet(objDS) Then Exit Sub

         objBid.Modify()
         If objBid.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then

            ' Save the bid to the database.
            CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), IBids).SaveBid(pRequestSettings,
                                                                                                                  pobjUser.CompanyID,
                                                                                                                  pobjUser.SubscriberID,
                                                                                                                  objDS,
                                                                                                                  pobjUser.UserName)

            Call RefreshFromDatabase()
         End If
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objBid IsNot Nothing Then objBid.Dispose()
         If objDS IsNot Nothing Then objDS.Dispose()
         Call UpdateUI()
      End Try

   End Sub


   ''' <summary>
   ''' Reopens a posting in the form matching the target name stored in AgentContactPersonName when
   ''' the posting was created; an unknown name raises an error. Only the board posting made through
   ''' frmBid is saved here with SaveBid; for the others this method only reloads on OK.
   ''' </summary>
   Private Sub lnkEditPosting_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEditPosting.LinkClicked
      Dim objBid As frmTFBase
      Dim intBidID As Integer
      Dim objBO As IBids
      Dim objDS As DataSet
      Dim objDR As DataRow

      Try

         If tflvwPosts.SelectedItems.Count <> 1 Then Exit Sub

         objDR = tflvwPosts.GetItem(CType(tflvwPosts.SelectedItems(0).Tag, String))
         ' CInt fails on a DBNull BidID, and the error is shown by the handler below.
         intBidID = CInt(objDR.Item("BidID"))

         ' Get a handle to the bid BO.
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))

         ' Get the bid DataSet.
         objDS = objBO.GetBid(pRequestSettings,
                              pobjUser.CompanyID,
                              pobjUser.SubscriberID,
                              intBidID)

         Select Case objDR.Item("AgentContactPersonName")
            Case "10-4 Marketplace"
               objBid = New frmPost104MarketplaceLoad(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
               objBid.ReturnForm = ParentForm
               CType(objBid, frmPost104MarketplaceLoad).SetBidDataset(objDS)
            Case "Internet Truckstop"
               objBid = New frmPostInternetTruckstop(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
               objBid.ReturnForm = ParentForm
               CType(objBid, frmPostInternetTruckstop).SetBidDataset(objDS)
            Case "GetLoaded"
               objBid = New frmPostGetLoaded(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
               CType(objBid, frmPostGetLoaded).SetBidDataset(objDS)
            Case "DAT"
               objBid = New frmPostDAT(mstrSystemOfMeasurement, mobjQuote, mobjLoad, mintLoadInvoiceScreenID)
               CType(objBid, frmPostDAT).SetBidDataset(objDS)
            Case "TFC Load Board"
               objBid = New frmBid(False, mstrSystemOfMeasurement)
               CType(objBid, frmBid).SetBidDataSet(objDS)
            Case Else
               Throw New Exception("Unrecognized posting type.")
         End Select

         ' All these forms are handled through their shared frmTFBase type here.
         If objBid.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
            If objDR.Item("AgentContactPersonName") = "TFC Load Board" Then intBidID = objBO.SaveBid(pRequestSettings,
                                                                                                      pobjUser.CompanyID,
                                                                                                      pobjUser.SubscriberID,
                                                                                                      objDS,
                                                                                                      pobjUser.UserName)
            Call RefreshFromDatabase()
         End If

      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
      Finally
         If objBid IsNot Nothing Then objBid.Dispose()
         objBO = Nothing
         If objDS IsNot Nothing Then objDS.Dispose()
         objDR = Nothing
      End Try

   End Sub

   ''' <summary>
   ''' Collects the selected bid IDs in selection order and sends rejection notices for them; errors
   ''' here show only their message text.
   ''' </summary>
   Private Sub lnkSendRejectionNotification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkSendRejectionNotification.Click
      Try
         Dim objLVI As ListViewItem
         Dim objDR As DataRow
         Dim aryBidIDList() As Integer
         Dim intCurrentPosition As Integer
         If Me.tflvwBids.SelectedItems.Count = 0 Then Exit Sub

         ' The array is sized to the selection count; with 3 selected, indexes 0 to 2.
         ReDim aryBidIDList(Me.tflvwBids.SelectedItems.Count - 1)
         intCurrentPosition = 0
         ' Get handles to the load order record that is highlighted.
         For Each objLVI In Me.tflvwBids.SelectedItems
            objDR = Me.tflvwBids.GetItem(CType(objLVI.Tag, String))
            aryBidIDList(intCurrentPosition) = CType(objDR("BidID"), Integer)
            intCurrentPosition = intCurrentPosition + 1
         Next objLVI

         Me.SendBidRejectionNotifications(aryBidIDList)
      Catch objEx As Exception
         MsgBox(objEx.Message)
      End Try
   End Sub

   ''' <summary>
   ''' Sends rejection notices for the given bid IDs after reloading the lists. IDs not found in the
   ''' bids list are skipped silently. Email bids go through the email form; others are only counted
   ''' and reported for manual action. Returns True once the summary is shown, False after an error
   ''' or when the user declines the prior-notice prompt.
   ''' </summary>
   Public Function SendBidRejectionNotifications(ByVal intBidIDs() As Integer) As Boolean
      Dim objRejectionNottificationDataTable As DataTable
      Dim aryBidsForEmail() As DataRow
      Dim intNumberOfAlreadySentBids As Integer
      Dim colNonEmailUnsentRejectionNotifications As New Collection
      Try
         Dim intSentCount As Integer = 0
         Dim objBO As IBids
         objBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))
         Call RefreshFromDatabase()
         ' The bracketed text in this body and in the subject below is passed to the email form as
         ' is.
         Dim strRejectionNotification As String = "Thank you very much for the proposal you submitted to us [ON DATE] in response to our request." & vbNewLine & vbNewLine
         strRejectionNotification = strRejectionNotification & "We are aware of the great deal of time and work that went into your bid and therefore, regret to inform you that we have awarded the contract to another firm. We based our decision on a combination of price, equipment availablity, and transit time." & vbNewLine & vbNewLine
         strRejectionNotification = strRejectionNotification & "We will certainly be inviting your firm to bid on our future projects and thank you once again for your proposal."
         Dim objListViewItemWorker As ListViewItem
         Dim objDataRowWorker As DataRow
         Dim bBidFound As Boolean
         objRejectionNottificationDataTable = mobjDSBids.Tables(0).Clone
         Dim intLooper As Integer
         For intLooper = 0 To intBidIDs.Length - 1
            For Each objListViewItemWorker In Me.tflvwBids.Items ' find the data for this BidID
               ' Reset for each item and set only on a match; since the match exits the loop, the
               ' flag stays True, and if no item matches it ends False.
               bBidFound = False
               objDataRowWorker = Me.tflvwBids.GetItem(CType(objListViewItemWorker.Tag, String))
               If intBidIDs(intLooper) = CType(objDataRowWorker("BidID"), Integer) Then
                  bBidFound = True
                  Exit For
               End If
            Next objListViewItemWorker
            If bBidFound Then
               If Nz(objDataRowWorker.Item("DeliveryMethod")) <> "Email" Then
                  ' need to record that this has not been sent... unless it is email, 
                  ' in which case it is assumed that the email sending will address this
                  intSentCount = intSentCount + 1
                  Try
                     ' The delivery method is also the Collection key, so a repeat throws and is
                     ' ignored, leaving each method listed once. Example: two bids by method A and
                     ' one by B give intSentCount 3 and the list "A, B".
                     colNonEmailUnsentRejectionNotifications.Add(Nz(objDataRowWorker.Item("DeliveryMethod")).ToString, Nz(objDataRowWorker.Item("DeliveryMethod")).ToString)
                  Catch objExInner As Exception
                  End Try
               End If
               objRejectionNottificationDataTable.Rows.Add(objDataRowWorker.ItemArray())
               ' A positive RejectionNotificationSentDateInt counts the bid as already notified.
               If Nz(objDataRowWorker.Item("RejectionNotificationSentDateInt"), 0) > 0 Then intNumberOfAlreadySentBids = intNumberOfAlreadySentBids + 1
            End If
         Next intLooper

         Dim eDialogResult As System.Windows.Forms.DialogResult
         If intNumberOfAlreadySentBids > 0 Then
            ' The singular wording depends on how many IDs were passed, not how many were found.
            If intBidIDs.Length = 1 Then
               eDialogResult = MsgBox("This bid has been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            ElseIf intNumberOfAlreadySentBids = 1 Then
               eDialogResult = MsgBox(intNumberOfAlreadySentBids & " of these bids has been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            Else
               eDialogResult = MsgBox(intNumberOfAlreadySentBids & " of these bids have been sent before.  Are you sure you want to continue?", MsgBoxStyle.YesNo, pstrMsgBoxTitle)
            End If
            If eDialogResult = MsgBoxResult.No Then Exit Function
         End If

         Dim intSuccessfulMessageSent As Integer = 0
         Try
            aryBidsForEmail = objRejectionNottificationDataTable.Select("DeliveryMethod = 'Email'")
            If aryBidsForEmail.Length > 0 Then
               Dim objForm As New frmSendEmail
               objForm.EmailMethod = frmSendEmail.eEmailMethod.BidRejectionEmail

               Dim objNewDataSet As New DataSet
               objNewDataSet.Tables.Add(aryBidsForEmail(0).Table.Clone)
               For Each objDataRowWorker In aryBidsForEmail
                  objNewDataSet.Tables(0).Rows.Add(objDataRowWorker.ItemArray)
               Next objDataRowWorker
               objForm.Bids = objNewDataSet
               objForm.ReturnForm = Me.ReturnForm
               objForm.txtEmailTo.AlwaysReadOnly = True
               objForm.lnkTo.Enabled = False
               objForm.SetSubject("Your bid for [Quote or Load ID]")
               objForm.SetBody(strRejectionNotification)
               eDialogResult = objForm.ShowDialog(pfrmMDIMain)
               If eDialogResult = Windows.Forms.DialogResult.OK Then
                  ' On OK every email row is counted as sent; individual message outcomes are not
                  ' checked here.
                  intSuccessfulMessageSent = intSuccessfulMessageSent + objNewDataSet.Tables(0).Rows.Count()
               End If
               objForm.Dispose()
               objForm = Nothing
            End If
         Catch objEx As Exception
            ShowErrorMsg(objEx, False)
         End Try

         Dim strSuccessfulMessage As String
         ' Example: 1 gives "1 notification sent successfully."; 0 or 2 use the plural.
         strSuccessfulMessage = intSuccessfulMessageSent.ToString & IIf(intSuccessfulMessageSent = 1, " notification", " notifications") & " sent successfully."

         If intSentCount > 0 Then
            Dim strNonEmailSentMessage As String = ""
            Dim counter As Integer
            ' Collection indexes start at 1, so the loop runs from 1 to Count.
            For counter = 1 To colNonEmailUnsentRejectionNotifications.Count
               If strNonEmailSentMessage = "" Then
                  strNonEmailSentMessage = colNonEmailUnsentRejectionNotifications(counter)
               Else
                  strNonEmailSentMessage = strNonEmailSentMessage & ", " & colNonEmailUnsentRejectionNotifications(counter)
               End If
            Next counter
            strSuccessfulMessage = strSuccessfulMessage & vbNewLine & "Bids with the following delivery methods currently require manual action to send: " & strNonEmailSentMessage
            strSuccessfulMessage = strSuccessfulMessage & vbNewLine & "Please call or fax the carrier and then select 'Record Rejection Notification' from the right-click menu."
         End If

         MsgBox(strSuccessfulMessage)
         Call RefreshFromDatabase()
         Return True
      Catch objException As Exception
         Call ShowErrorMsg(objException, False)
         Return False
      Finally
         If objRejectionNottificationDataTable IsNot Nothing Then objRejectionNottificationDataTable = Nothing
         If aryBidsForEmail IsNot Nothing Then aryBidsForEmail = Nothing
      End Try
   End Function

   Private mintDistributionListID As Integer
   ''' <summary>
   ''' Passed to the invitation email form when a posting's carriers are invited.
   ''' </summary>
   Public Property DistributionListID() As Integer
      Get
         Return mintDistributionListID
      End Get
      Set(value As Integer)
         mintDistributionListID = value
      End Set
   End Property

   Dim mnuInviteToPost As MenuItem
   ''' <summary>
   ''' Opens the distribution-list search and, unless it was cancelled, fetches the selected posting
   ''' and opens the invitation email with DistributionListID. Only Cancel stops the flow; any other
   ''' result goes on. Example subject for company 3 and posting 812: "Invitation to TFC Load
   ''' Posting #3-812".
   ''' </summary>
   Public Sub InviteToPost(sender As Object, e As System.EventArgs)
      Dim objForm As frmDistributionListSearch
      Try
         ' Requires a selected posting; the menu item is shown only when exactly one is selected.
         Dim intBidID As Integer = Nz(tflvwPosts.GetItem(CType(tflvwPosts.SelectedItems(0).Tag, String)).Item("BidID"), 0)
         objForm = New frmDistributionListSearch
         objForm.ReturnForm = ParentForm
         If objForm.ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.Cancel Then Exit Sub
         Dim objBO As IBids = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin"))
         Dim dsBid As DataSet = objBO.GetBid(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intBidID)
         ' Exactly one bid row must come back, since the subject is built from that row.
         If dsBid.Tables(0).Rows.Count <> 1 Then Throw New Exception("Error retrieving bid from database.")
         Dim objFormSendEmail As New frmSendEmail
         objFormSendEmail.Bids_AllowOnlineBidSubmission = False
         objFormSendEmail.EmailMethod = frmSendEmail.eEmailMethod.PostingInvitationEmail
         objFormSendEmail.Bids = dsBid
         objFormSendEmail.ReturnForm = ReturnForm
         objFormSendEmail.DistributionListID = mintDistributionListID
         objFormSendEmail.SetSubject("Invitation to TFC Load Posting #" & dsBid.Tables(0).Rows(0).Item("CompanyID").ToString & "-" & dsBid.Tables(0).Rows(0).Item("BidID").ToString)
         objFormSendEmail.ShowDialog(pfrmMDIMain)
         objFormSendEmail.Dispose()
      Catch objEx As Exception
         ShowErrorMsg(objEx, False)
      Finally
         If objForm IsNot Nothing Then objForm.Dispose()
      End Try

   End Sub

End Class
