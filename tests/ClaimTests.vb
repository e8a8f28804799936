Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>
''' Tests in one xUnit collection run one after another, which these need because ClientSession
''' keeps one UI thread, one main window, and shared Messages, Answers and OnDialog for all of them.
''' </summary>
<Collection("Client")>
Public Class ClaimTests

    ''' <summary>Clicks a link label as the user does (its LinkClicked handlers run).</summary>
    Friend Shared Sub ClickLink(ByVal lnk As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lnk, {New LinkLabelLinkClickedEventArgs(lnk.Links(0))})
    End Sub

    <Fact>
    Public Sub AClaimWithLineItemsIsSavedThroughFileSaveAndComesBackOnReopening()
        Dim f As frmClaim = CType(ClientSession.RunFunction("Manage.Claims.New"), frmClaim)
        ' Tracks the dialog sequence: 0 until the line items list is first seen, 1 once its Add
        ' link is queued, 2 once the new line item is filled and its OK is queued.
        Dim intStep As Integer = 0
        ' The 100 ms watcher timer calls this for each open modal window, again on every tick, so
        ' the intStep checks keep each action from repeating; returning True clears the callback.
        ClientSession.OnDialog = Function(dlg As Form)
                                     ' The line item window is answered only after Add was queued
                                     ' from the list, so a tick that sees it at any other step
                                     ' leaves it alone.
                                     If TypeOf dlg Is frmClaimLineItem AndAlso intStep = 1 Then
                                         Dim frmItem As frmClaimLineItem = CType(dlg, frmClaimLineItem)
                                         frmItem.txtOrderNumber.Text = "ORD-7"
                                         frmItem.txtItemDescription.Text = "Chairs"
                                         ' Ten pieces is all the line item gets here; the amounts
                                         ' whose total is checked are entered afterwards in the
                                         ' list window.
                                         frmItem.tfdecPieces.Value = 10
                                         intStep = 2
                                         frmItem.BeginInvoke(New MethodInvoker(Sub() ClickLink(frmItem.lnkOK)))
                                     ElseIf TypeOf dlg Is frmClaimLineItems Then
                                         Dim frmItems As frmClaimLineItems = CType(dlg, frmClaimLineItems)
                                         If intStep = 0 Then
                                             intStep = 1
                                             ' The click is queued rather than made here because
                                             ' Add opens another modal window, whose loop would
                                             ' otherwise run inside this timer tick.
                                             frmItems.BeginInvoke(New MethodInvoker(Sub() ClickLink(frmItems.lnkAdd)))
                                         ElseIf intStep = 2 AndAlso frmItems.tflvwClaimLineItems.Items.Count = 1 Then
                                             ' 120 + 30.50 = 150.50, the total the form is
                                             ' expected to show before and after saving.
                                             frmItems.tfdecDamagedAmount.Value = 120
                                             frmItems.tfdecShortAmount.Value = 30.5D
                                             frmItems.BeginInvoke(New MethodInvoker(Sub() ClickLink(frmItems.lnkClose)))
                                             ' Returning True ends the dialog handling, so modal
                                             ' windows opened later in the test are not touched.
                                             Return True
                                         End If
                                     End If
                                     ' False keeps the callback so it is offered the next modal
                                     ' window on a later tick.
                                     Return False
                                 End Function
        ' OnUI waits for the delegate, so while the line items window runs modally the test thread
        ' stays here and the timer callback drives the dialogs.
        ClientSession.OnUI(Sub()
                               f.txtClaimNumber.Text = "CLM-100"
                               ' The second status, which the reopened form is expected to show as
                               ' Filed.
                               f.cboClaimStatus.SelectedIndex = 1
                               f.txtSpecialInstructions.Text = "Crushed in transit"
                               ClickLink(f.lnkLineItems)
                           End Sub)
        ' Read before saving, so the check covers the total the form computed from the dialogs,
        ' not one loaded back.
        Dim strTotal As String = ClientSession.OnUI(Function() f.lblTotalClaimAmount.Text)
        ClientSession.OnUI(Sub() basMain.pfrmMDIMain.RunApplicationFunction("File.Save"))
        ' The ID is read after File.Save and is the key the reopened form loads by.
        Dim intClaimID As Integer = ClientSession.OnUI(Function() f.ClaimID)
        ClientSession.OnUI(Sub() f.Close())

        Dim g As frmClaim = ClientSession.OnUI(Function()
                                                    Dim frmOpen As New frmClaim With {.MdiParent = basMain.pfrmMDIMain}
                                                    ' ClaimID is set before Show so that the form loads
                                                    ' the saved claim instead of starting a new one.
                                                    frmOpen.ClaimID = intClaimID
                                                    frmOpen.Show()
                                                    Return frmOpen
                                                End Function)
        ' Messages was cleared by RunFunction, so any message box or unhandled UI error during the
        ' flow would be listed here.
        Assert.Empty(ClientSession.Messages)
        Assert.Contains("150.50", strTotal)
        Assert.Equal("CLM-100", ClientSession.OnUI(Function() g.txtClaimNumber.Text))
        Assert.Equal("Filed", ClientSession.OnUI(Function() g.cboClaimStatus.Text))
        Assert.Equal("Crushed in transit", ClientSession.OnUI(Function() g.txtSpecialInstructions.Text))
        Assert.Contains("150.50", ClientSession.OnUI(Function() g.lblTotalClaimAmount.Text))
        ClientSession.OnUI(Sub() g.Close())
    End Sub

    <Fact>
    Public Sub TheClaimSearchFindsAClaimByItsNumberAndOpensIt()
        ClientSession.Start()
        ' The remoting proxy for the claims service; the seed claims are saved through it
        ' directly, without any window.
        Dim objClaims As BridaLin.IClaims = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IClaims)), BridaLin.IClaims)
        Dim intClaimID As Integer = 0
        ' SRCH-42 of the claimant Acme Manufacturing, SRCH-43 of another.
        For Each strClaimant As String In {"Acme Manufacturing", "Lakeside Parts"}
            ' ClaimID 0 serves here for the table layout, to which one new claim row is added.
            Dim objDS As DataSet = objClaims.GetClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0)
            Dim objRow As DataRow = objDS.Tables("Claims").NewRow
            With objRow
                .Item("ClaimID") = objClaims.GetNewClaimID(basMain.pRequestSettings)
                .Item("CompanyID") = basMain.pobjUser.CompanyID
                .Item("SubscriberID") = basMain.pobjUser.SubscriberID
                .Item("ClaimStatusID") = 2
                ' intClaimID is still 0 only on the first pass, so Acme Manufacturing gets SRCH-42
                ' and Lakeside Parts gets SRCH-43.
                .Item("ClaimNumber") = If(intClaimID = 0, "SRCH-42", "SRCH-43")
                .Item("ClaimContactName") = strClaimant
                .Item("ClaimTotalAmount") = 75D
            End With
            objDS.Tables("Claims").Rows.Add(objRow)
            Dim intSaved As Integer = objClaims.SaveClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, True, objDS, "admin", New Integer() {})
            ' Only the first saved ID is kept: the Acme claim the filtered search should open.
            If intClaimID = 0 Then intClaimID = intSaved
        Next

        Dim f As frmClaimSearch = CType(ClientSession.RunFunction("Manage.Claims.Search"), frmClaimSearch)
        ' Each call re-reads the results list on the UI thread as "number/status" from columns 1
        ' and 3.
        Dim Rows = Function() ClientSession.OnUI(Function() f.tflvwClaims.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "/" & i.SubItems(3).Text).ToArray)
        ClientSession.OnUI(Sub()
                               ' "SRCH" matches both seeded numbers, so the first read should list
                               ' both.
                               f.txtClaimNumber.Text = "SRCH"
                               f.tabMain.SelectedTab = f.tabResults
                           End Sub)
        Dim strBoth As String() = Rows()
        ' More Filters, Claimant: the claimant's name Acme Manufacturing leaves out SRCH-43.
        LoadTests.AnswerQueryFilter("Claimant - Name", "Acme Manufacturing")
        ClientSession.OnUI(Sub()
                               f.tabMain.SelectedTab = f.tabFilters
                               ClickLink(f.lnkAddClaimContactFilter)
                               f.tabMain.SelectedTab = f.tabResults
                           End Sub)
        Dim strRow As String() = Rows()
        Dim g As frmClaim = ClientSession.OnUI(Function()
                                                    ' Selecting the first row and raising ItemActivate
                                                    ' does what a double-click does; Single fails unless
                                                    ' exactly one claim window is open, so earlier tests
                                                    ' close theirs.
                                                    f.tflvwClaims.Items(0).Selected = True
                                                    GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.tflvwClaims, {EventArgs.Empty})
                                                    Return Application.OpenForms.OfType(Of frmClaim).Single
                                                End Function)

        Assert.Empty(ClientSession.Messages)
        ' Sorted first, since the list's order is not what is being checked.
        Assert.Equal({"SRCH-42/Filed", "SRCH-43/Filed"}, strBoth.OrderBy(Function(r) r))
        Assert.Equal({"SRCH-42/Filed"}, strRow)
        Assert.Equal(intClaimID, ClientSession.OnUI(Function() g.ClaimID))
        Assert.Equal("SRCH-42", ClientSession.OnUI(Function() g.txtClaimNumber.Text))
        ClientSession.OnUI(Sub()
                               g.Close()
                               f.Close()
                           End Sub)
    End Sub

    <Fact>
    Public Sub ClaimTotalsAddUpEachLineItemsDetailsAndTheLineItems()
        ClientSession.Start()
        Dim objDS As DataSet = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IClaims)), BridaLin.IClaims).GetClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0)
        Dim objClaim As DataRow = objDS.Tables("Claims").NewRow
        ' 77 is used only inside this DataSet and is never saved; 999 is a stale total the sync
        ' must replace.
        objClaim("ClaimID") = 77
        objClaim("ClaimTotalAmount") = 999D
        objDS.Tables("Claims").Rows.Add(objClaim)
        Dim intItems(2) As Integer
        For intItem As Integer = 0 To 2
            Dim objItem As DataRow = objDS.Tables("ClaimLineItems").NewRow
            objItem("ClaimID") = 77
            objItem("ClaimLineItemAmount") = 5D
            objDS.Tables("ClaimLineItems").Rows.Add(objItem)
            ' Read back from the added row, this is the key the detail rows below point at.
            intItems(intItem) = CInt(objItem("ClaimLineItemScreenID"))
        Next
        ' Item 0 gets 120 + 30.50 = 150.50, item 1 gets a null and 12.25 = 12.25, item 2 gets no
        ' details and so 0; each starting amount of 5 is replaced.
        For Each objDetail As Object() In {New Object() {intItems(0), 120D}, New Object() {intItems(0), 30.5D}, New Object() {intItems(1), DBNull.Value}, New Object() {intItems(1), 12.25D}}
            Dim objRow As DataRow = objDS.Tables("ClaimLineItemDetails").NewRow
            objRow("ClaimLineItemScreenID") = objDetail(0)
            objRow("ClaimAmount") = objDetail(1)
            objDS.Tables("ClaimLineItemDetails").Rows.Add(objRow)
        Next

        ' Runs on the UI thread and must report True.
        Assert.True(ClientSession.OnUI(Function() basMain.SyncClaimTotals(objDS)))

        Assert.Equal({150.5D, 12.25D, 0D}, objDS.Tables("ClaimLineItems").Rows.Cast(Of DataRow).Select(Function(r) CDec(r("ClaimLineItemAmount"))).ToArray)
        ' 150.50 + 12.25 + 0 = 162.75 replaces the 999 set above.
        Assert.Equal(162.75D, CDec(objDS.Tables("Claims").Rows(0)("ClaimTotalAmount")))
    End Sub

    <Fact>
    Public Sub FileUndoPutsBackTheSavedClaimAndFileDeleteRemovesIt()
        ClientSession.Start()
        Dim objClaims As BridaLin.IClaims = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IClaims)), BridaLin.IClaims)
        Dim objDS As DataSet = objClaims.GetClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0)
        Dim objRow As DataRow = objDS.Tables("Claims").NewRow
        objRow("ClaimID") = objClaims.GetNewClaimID(basMain.pRequestSettings)
        objRow("ClaimStatusID") = 1
        objRow("ClaimNumber") = "UNDO-1"
        objDS.Tables("Claims").Rows.Add(objRow)
        ' Saved through the service, so Undo has a stored claim to return to.
        Dim intClaimID As Integer = objClaims.SaveClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, True, objDS, "admin", New Integer() {})
        ' Start may have recorded messages, and the delete check below expects exactly one.
        ClientSession.Messages.Clear()

        Dim f As frmClaim = ClientSession.OnUI(Function()
                                                    Dim frmOpen As New frmClaim With {.MdiParent = basMain.pfrmMDIMain}
                                                    frmOpen.ClaimID = intClaimID
                                                    frmOpen.Show()
                                                    ' Activated so that the File functions run through
                                                    ' the main window find this form.
                                                    frmOpen.Activate()
                                                    Return frmOpen
                                                End Function)
        Dim strUndone As String = ClientSession.OnUI(Function()
                                                         f.txtClaimNumber.Text = "CHANGED"
                                                         basMain.pfrmMDIMain.RunApplicationFunction("File.Undo")
                                                         ' Undo is expected to restore the saved number, not
                                                         ' keep "CHANGED".
                                                         Return f.txtClaimNumber.Text
                                                     End Function)
        Dim bOpen As Boolean = ClientSession.OnUI(Function()
                                                      ' The confirmation box opens inside this call; the
                                                      ' watcher timer records its text and answers it from
                                                      ' Answers, or closes it when none are queued.
                                                      basMain.pfrmMDIMain.RunApplicationFunction("File.Delete")
                                                      Return Application.OpenForms.OfType(Of frmClaim).Any
                                                  End Function)

        Assert.Equal("UNDO-1", strUndone)
        Assert.Equal({"Are you sure you want to delete this claim?"}, ClientSession.Messages)
        Assert.False(bOpen)
        ' After the delete the service returns no Claims row for that ID.
        Assert.Equal(0, objClaims.GetClaim(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, intClaimID).Tables("Claims").Rows.Count)
    End Sub

End Class
