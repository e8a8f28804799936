Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>Contacts: a new contact with a contact person and an equipment type saved through File.Save, found by the search (by the equipment type) and opened; contact groups; distribution lists; web users; routing guides.</summary>
<Collection("Client")>
Public Class ContactTests

    ''' <summary>
    ''' Walks one contact through its whole life. It is created with three role flags, one equipment
    ''' type, comments and one contact person, and saved. It is found by a partial code plus an
    ''' equipment type and compared field by field. It is then marked inactive to show that the
    ''' Active Only filter hides it until that box is cleared.
    ''' </summary>
    <Fact>
    Public Sub ANewContactWithAPersonIsFoundBySearchAndOpensAsSaved()
        ' RunFunction returns the window the menu function opens, so the CType throws
        ' InvalidCastException if that function ever opens a different form type.
        Dim f As frmContact = CType(ClientSession.RunFunction("Directory.Contacts.New"), frmContact)
        ClientSession.OnUI(Sub()
                               f.txtCode.Text = "GLOBEX"
                               f.txtName.Text = "Globex Corporation"
                               f.chkIsShipper.Checked = True
                               f.chkIsBillTo.Checked = True
                               f.chkIsAgent.Checked = True
                               ' First throws when no row has this exact text, so the test needs
                               ' the equipment types list to already hold this entry when the new
                               ' contact window opens.
                               f.tflvwEquipmentTypes.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Flatbed 48'").Checked = True
                               f.txtComments.Text = "Dock 4"
                           End Sub)
        ' The handler must be in place before the link is clicked, because the click opens the
        ' person dialog. It returns False for any window that is not the person dialog, so only
        ' that dialog is filled and confirmed with OK.
        ClientSession.OnDialog = Function(d)
                                     Dim p As frmContactPerson = TryCast(d, frmContactPerson)
                                     If p Is Nothing Then Return False
                                     p.txtName.Text = "Hank Scorpio"
                                     p.txtEmail.Text = "hank@example.com"
                                     DirectoryTests.Click(p.lnkOk)
                                     Return True
                                 End Function
        DirectoryTests.Click(f.lnkAddContactPerson)
        DirectoryTests.Run("File.Save")
        ' An empty message list here means the save raised no validation message; a refused save
        ' would show up as text in this list.
        Assert.Empty(ClientSession.Messages)
        ' The new contact window is closed before searching, so the contact checked below is the
        ' one reloaded from the saved data and not this edited instance.
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmContactSearch = CType(ClientSession.RunFunction("Directory.Contacts.Search"), frmContactSearch)
        ClientSession.OnUI(Sub()
                               ' Only part of the code is typed, so the search has to match the
                               ' stored code from a partial value.
                               s.txtCode.Text = "GLOB"
                               ' The equipment type is set through the search window's property,
                               ' not through a control, so the result must also carry that
                               ' equipment type.
                               s.EquipmentTypeID = 2
                           End Sub)
        DirectoryTests.Click(s.lnkFind)
        ' Pick both checks that the row exists and selects it. Activate below opens the selected
        ' row, so a False result here would leave nothing to open.
        Assert.True(DirectoryTests.Pick(s.tflvwContacts, 0, "GLOBEX"))
        ' Opened runs the activation and hands back the contact window it causes to appear, so the
        ' assertions read the saved record and not the window that created it.
        Dim c As frmContact = ClientSession.Opened(Of frmContact)(Sub() DirectoryTests.Activate(s.tflvwContacts))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Globex Corporation", c.txtName.Text)
                               Assert.True(c.chkIsShipper.Checked)
                               Assert.True(c.chkIsBillTo.Checked)
                               ' The consignee flag was never set, so it must come back unchecked;
                               ' this shows each role flag is stored on its own and not copied
                               ' from the others.
                               Assert.False(c.chkIsConsignee.Checked)
                               Assert.Equal("Dock 4", c.txtComments.Text)
                               ' The names list must hold exactly the one person entered in the
                               ' dialog; a second row would mean the person was saved twice.
                               Assert.Equal({"Hank Scorpio"}, c.tflvwNames.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
                               Assert.Equal({"Flatbed 48'"}, c.tflvwEquipmentTypes.CheckedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
                               ' The window is activated after the inactive flag is set because
                               ' File.Save acts on the active window, and the search window was
                               ' the active one.
                               c.chkIsInactive.Checked = True
                               c.Activate()
                           End Sub)
        ' Made inactive, it is left out while Active Only (checked at first) is.
        DirectoryTests.Run("File.Save")
        ' This repeats the same search while Active Only is still checked as it was at first, so
        ' the now-inactive contact must be missing.
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwContacts, 0, "GLOBEX"))
        ' Clearing Active Only is the only criterion that changes, so the contact coming back
        ' proves it was filtered out and not lost by the save.
        ClientSession.OnUI(Sub() s.chkActiveOnly.Checked = False)
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwContacts, 0, "GLOBEX"))
        ClientSession.OnUI(Sub()
                               c.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>
    ''' An existing contact is opened from the search. A new service is added whose agent is mapped
    ''' to a carrier's service, and the saved row is then read straight from the contacts service to
    ''' check both mapped IDs.
    ''' </summary>
    <Fact>
    Public Sub ACarrierMappedOnANewServiceOfAContactIsSavedWithTheService()
        Dim s As frmContactSearch = CType(ClientSession.RunFunction("Directory.Contacts.Search"), frmContactSearch)
        ClientSession.OnUI(Sub() s.txtCode.Text = "BREWCO")
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwContacts, 0, "BREWCO"))
        Dim c As frmContact = ClientSession.Opened(Of frmContact)(Sub() DirectoryTests.Activate(s.tflvwContacts))
        ' The handler fills only the service dialog. The mode is set by index and the agent code
        ' is entered through AuditTests.LeaveWithCode before the agent service is chosen.
        ClientSession.OnDialog = Function(d)
                                     Dim v As frmContactService = TryCast(d, frmContactService)
                                     If v Is Nothing Then Return False
                                     v.txtServiceDescription.Text = "Local delivery"
                                     v.cboContactServicesMode.SelectedIndex = 1
                                     AuditTests.LeaveWithCode(v.txtAgentContactCode, "FASTCAR")
                                     ' The agent service is chosen after the code has been
                                     ' entered. If no item matches exactly, FindStringExact
                                     ' returns -1, which clears the selection instead of throwing.
                                     v.cboAgentContactService.SelectedIndex = v.cboAgentContactService.FindStringExact("Standard Truckload")
                                     DirectoryTests.Click(v.lnkOk)
                                     Return True
                                 End Function
        DirectoryTests.Click(c.lnkAddContactService)
        DirectoryTests.Run("File.Save")
        ClientSession.OnUI(Sub()
                               c.Close()
                               s.Close()
                           End Sub)

        Assert.Empty(ClientSession.Messages)
        ' The service list is read directly through the remoting helper and not through the
        ' window. Single throws unless exactly one row has this description, so a duplicate save
        ' would also fail the test.
        Dim objService As DataRow = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IContacts)), BridaLin.IContacts).GetContactServices(basMain.pRequestSettings, 1, 1, 3).Tables(0).Select("ServiceDescription = 'Local delivery'").Single
        ' Both mapped IDs are joined with a bar, so one assertion checks the contact and the
        ' service together.
        Assert.Equal("2|1", objService("MapToContactID").ToString & "|" & objService("MapToContactServiceID").ToString)
    End Sub

    ''' <summary>
    ''' A contact group is created with File.New, named and saved. Reopening the groups window must
    ''' list it and load its name when the row is selected.
    ''' </summary>
    <Fact>
    Public Sub ContactGroupsSavesAGroupThatComesBackOnReopening()
        Dim f As frmContactGroups = CType(ClientSession.RunFunction("Directory.Contacts.Groups"), frmContactGroups)
        DirectoryTests.Run("File.New")
        ClientSession.OnUI(Sub() f.txtContactGroupName.Text = "Key accounts")
        DirectoryTests.Run("File.Save")

        ' Reopen first asserts that no message has appeared, so a save refused with a message
        ' fails here before the window is closed.
        f = DirectoryTests.Reopen(Of frmContactGroups)(f, "Directory.Contacts.Groups")
        Assert.True(DirectoryTests.Pick(f.tflvwContactGroups, 0, "Key accounts"))
        ClientSession.OnUI(Sub()
                               ' The name box is filled only because Pick selected the row, so
                               ' this checks that selecting a group loads it into the editor.
                               Assert.Equal("Key accounts", f.txtContactGroupName.Text)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>
    ''' A manual recipient whose e-mail box holds two comma-separated addresses must be refused,
    ''' leaving the list with no recipients.
    ''' </summary>
    <Fact>
    Public Sub ARecipientWhoseEmailHoldsTwoAddressesIsRefused()
        Dim f As frmDistributionList = CType(ClientSession.RunFunction("Directory.DistributionLists.New"), frmDistributionList)
        ClientSession.OnDialog = Function(d)
                                     Dim r As frmBidRecipient = TryCast(d, frmBidRecipient)
                                     If r Is Nothing Then Return False
                                     r.cboDeliveryMethod.Text = "Email"
                                     r.txtName.Text = "Night desk"
                                     r.txtEmail.Text = "night@example.com, day@example.com"
                                     ' OK and Cancel are posted with BeginInvoke, so they run
                                     ' after the handler has returned and the dialog is live. OK
                                     ' raises the validation message; the refused dialog stays
                                     ' open, and Cancel then closes it without adding anything.
                                     r.BeginInvoke(Sub()
                                                       DirectoryTests.Click(r.lnkOk)
                                                       DirectoryTests.Click(r.lnkCancel)
                                                   End Sub)
                                     Return True
                                 End Function
        DirectoryTests.Click(f.lnkAddManual)
        ' Exactly one message is expected, so a second prompt such as an abandon question would
        ' also fail the test.
        Assert.Equal({"A valid email address must be entered."}, ClientSession.Messages)
        ClientSession.OnUI(Sub()
                               Assert.Empty(f.tflvwRecipients.Items)
                               f.Close()
                           End Sub)
    End Sub

    ''' <summary>
    ''' A distribution list gets one manual recipient and one person found through the contact
    ''' person search. The list is saved, found through the recipient info filter, and compared for
    ''' its count, creator, date and recipients.
    ''' </summary>
    <Fact>
    Public Sub ANewDistributionListWithARecipientIsFoundBySearchWithItsCountAndCreatorAndOpensAsSaved()
        Dim f As frmDistributionList = CType(ClientSession.RunFunction("Directory.DistributionLists.New"), frmDistributionList)
        ClientSession.OnUI(Sub() f.txtListName.Text = "Dispatch alerts")
        ClientSession.OnDialog = Function(d)
                                     Dim r As frmBidRecipient = TryCast(d, frmBidRecipient)
                                     If r Is Nothing Then Return False
                                     r.cboDeliveryMethod.Text = "Email"
                                     r.txtName.Text = "Night desk"
                                     r.txtEmail.Text = "night@example.com"
                                     DirectoryTests.Click(r.lnkOk)
                                     Return True
                                 End Function
        ' This first click is answered by the handler just above, which adds the manual recipient
        ' with a single address.
        DirectoryTests.Click(f.lnkAddManual)
        ' A person found by its contact's code (from its start) shows that contact and is added with it.
        Dim strFound As String = Nothing
        ' This assignment replaces the earlier handler, so the next dialog that opens is answered
        ' by the person search script instead.
        ClientSession.OnDialog = Function(d)
                                     Dim p As frmContactPersonSearch = TryCast(d, frmContactPersonSearch)
                                     If p Is Nothing Then Return False
                                     ' The agent filter is cleared so that contacts which are not
                                     ' agents also appear in the results.
                                     p.chkIsAgent.Checked = False
                                     p.txtCode.Text = "AC"
                                     DirectoryTests.Click(p.lnkFind)
                                     ' Each row is recorded as code, contact name and person,
                                     ' joined by bars and semicolons. The assertion runs after the
                                     ' dialog has closed, so the rows must be captured while it is
                                     ' still open.
                                     strFound = String.Join(";", p.tflvwContactPersons.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text))
                                     ' Every row found is checked before OK, so each found person
                                     ' is added as a recipient.
                                     p.tflvwContactPersons.Items.Cast(Of ListViewItem).ToList.ForEach(Sub(i) i.Checked = True)
                                     DirectoryTests.Click(p.lnkOk)
                                     Return True
                                 End Function
        ' The Add From Search link works through its context menu; PerformClick raises the first
        ' item's Click, which opens the person search.
        ClientSession.OnUI(Sub() f.lnkAddFromSearch.ContextMenu.MenuItems(0).PerformClick())
        ' The single expected entry means the partial code matched exactly one contact person.
        Assert.Equal("ACME|Acme Manufacturing|Pat Shipping", strFound)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() f.Close())

        ' Recipient Info: a list with a recipient of that name, e-mail, fax or phone.
        Dim s As frmDistributionListSearch = CType(ClientSession.RunFunction("Directory.DistributionLists.Search"), frmDistributionListSearch)
        ClientSession.OnUI(Sub()
                               s.txtListName.Text = "Dispatch"
                               ' No recipient has this text in any field, so the list must be left
                               ' out even though its name matches.
                               s.txtRecipientInfo.Text = "Day desk"
                           End Sub)
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwResults, 0, "Dispatch alerts"))
        ' A partial e-mail of the second recipient is enough for the list to match.
        ClientSession.OnUI(Sub() s.txtRecipientInfo.Text = "pat@")
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwResults, 0, "Dispatch alerts"))
        ClientSession.OnUI(Sub()
                               Dim i As ListViewItem = s.tflvwResults.SelectedItems(0)
                               ' Column 1 is the recipient count, 2 for the two recipients added,
                               ' and column 2 is the user who created the list.
                               Assert.Equal("2|admin", i.SubItems(1).Text & "|" & i.SubItems(2).Text)
                               ' The created timestamp is compared by date only, so the time of
                               ' day does not matter.
                               Assert.Equal(Today, CDate(i.SubItems(3).Text).Date)
                           End Sub)
        Dim l As frmDistributionList = ClientSession.Opened(Of frmDistributionList)(Sub() DirectoryTests.Activate(s.tflvwResults))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Dispatch alerts", l.txtListName.Text)
                               ' Recipients come back in the order they were added, each shown as
                               ' delivery method, name (column 3) and address (column 4).
                               Assert.Equal({"Email|Night desk|night@example.com", "Email|Pat Shipping|pat@example.com"}, l.tflvwRecipients.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text).ToArray)
                               l.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>
    ''' A web user is created with a bill-as contact and two default contacts and saved. The only
    ''' message must report the generated password. The user is then found, reopened, made inactive,
    ''' filtered by customer, and deleted.
    ''' </summary>
    <Fact>
    Public Sub ANewWebUserGetsItsEmailAsUserNameOpensWithItsDefaultContactsAndIsGoneOnceDeleted()
        Dim f As frmWebUser = CType(ClientSession.RunFunction("Directory.WebUsers.New"), frmWebUser)
        ClientSession.OnUI(Sub()
                               f.txtFirstName.Text = "Wanda"
                               f.txtLastName.Text = "Webb"
                               f.txtEmailAddress.Text = "wanda@example.com"
                               ' The bill-as contact is chosen by exact text. A missing item
                               ' leaves the index at -1, and the later assertion on the reopened
                               ' window would fail.
                               f.cboBillAsContacts.SelectedIndex = f.cboBillAsContacts.FindStringExact("STANDIN")
                               f.chkShowCarrierRate.Checked = True
                           End Sub)
        ' PickContact sets up the contact search handler and clicks the link, so each default
        ' contact is chosen the way a user would choose it.
        DirectoryTests.PickContact(f.lnkDefaultBillToContact, "ACME")
        DirectoryTests.PickContact(f.lnkDefaultOrderedByContact, "BREWCO")
        DirectoryTests.Run("File.Save")
        ' The login is read back through the web users service using the ID the window holds after
        ' the save, so WebLoginID must be set by the save.
        Dim objLogin As DataRow = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IWebUsers)), BridaLin.IWebUsers).GetWebLogin(basMain.pRequestSettings, 1, 1, f.WebLoginID, False, "admin").Tables("WebLogins").Rows(0)
        ' The stored password must be exactly the value quoted in the single message, so no other
        ' message may appear during the save.
        Assert.Equal({"Password set to: " & CStr(objLogin("Password"))}, ClientSession.Messages)
        ' The generated password must differ from the e-mail address, which becomes the user name.
        Assert.NotEqual("wanda@example.com", CStr(objLogin("Password")))
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmWebUserSearch = CType(ClientSession.RunFunction("Directory.WebUsers.Search"), frmWebUserSearch)
        ClientSession.OnUI(Sub() s.txtLastName.Text = "Web")
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwResults, 0, "wanda@example.com"))
        Dim w As frmWebUser = ClientSession.Opened(Of frmWebUser)(Sub() DirectoryTests.Activate(s.tflvwResults))
        ClientSession.OnUI(Sub()
                               ' The user name box was never filled; it must come back equal to
                               ' the e-mail address.
                               Assert.Equal("wanda@example.com", w.txtUserName.Text)
                               Assert.Equal("Wanda", w.txtFirstName.Text)
                               Assert.Equal("wanda@example.com", w.txtEmailAddress.Text)
                               Assert.Equal("ACME", w.txtDefaultBillToContactCode.Text)
                               Assert.Equal("BREWCO", w.txtDefaultOrderedByContactCode.Text)
                               Assert.Equal("STANDIN", w.cboBillAsContacts.Text)
                               Assert.True(w.chkShowCarrierRate.Checked)
                               ' The window is activated so that the following File.Save acts on
                               ' this user and not on the search window.
                               w.chkIsActive.Checked = False
                               w.Activate()
                           End Sub)
        ' Made inactive, it is left out while Active Only (checked at first) is; a customer is one of its default contacts.
        DirectoryTests.Run("File.Save")
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwResults, 0, "wanda@example.com"))
        ClientSession.OnUI(Sub() s.chkActiveOnly.Checked = False)
        ' This customer is only the bill-as contact, not one of the default contacts, so the
        ' search must not return the user.
        DirectoryTests.PickContact(s.lnkGetCustomerCode, "STANDIN")
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwResults, 0, "wanda@example.com"))
        ' The default bill-to contact does match the customer filter, so the user comes back once
        ' Active Only has been cleared.
        DirectoryTests.PickContact(s.lnkGetCustomerCode, "ACME")
        DirectoryTests.Click(s.lnkFind)
        Assert.True(DirectoryTests.Pick(s.tflvwResults, 0, "wanda@example.com"))
        ' The user window is activated again so that File.Delete acts on the user and not on the
        ' search window that was used last.
        ClientSession.OnUI(Sub() w.Activate())
        DirectoryTests.Run("File.Delete")
        ' No answer is queued before the delete; only the confirmation text is recorded, and the
        ' checks below show the delete still went through.
        Assert.Equal({"Are you sure you want to delete this web user?"}, ClientSession.Messages)
        DirectoryTests.Click(s.lnkFind)
        ClientSession.OnUI(Sub()
                               ' After the delete the user window is no longer visible, and the
                               ' same search returns no rows at all.
                               Assert.False(w.Visible)
                               Assert.Equal(0, s.tflvwResults.Items.Count)
                               s.Close()
                           End Sub)
    End Sub

    ''' <summary>
    ''' A routing guide is added from a contact's routing guides window and its details are edited.
    ''' A rule is saved in the rules window that opens, and a freshly built rules window for the
    ''' same guide must list that rule.
    ''' </summary>
    <Fact>
    Public Sub ARuleOfANewRoutingGuideOfAContactComesBackOnReopeningTheGuide()
        Dim c As frmContact = CType(ClientSession.RunFunction("Directory.Contacts.New"), frmContact)
        ClientSession.OnUI(Sub()
                               ' The new contact window is pointed at contact 3 and Modified is
                               ' reset right after. The later c.Close then runs with no answer
                               ' queued.
                               c.ContactID = 3
                               c.Modified = False
                           End Sub)
        ' The flag lets the routing guides list be scripted only once, even if that window is
        ' shown to the handler again.
        Dim bGuides As Boolean = False
        ' The handler confirms the guide dialog with OK and returns True. For the guides list it
        ' posts the add and edit-details clicks and returns False.
        ClientSession.OnDialog = Function(d)
                                     If TypeOf d Is frmRoutingGuide Then
                                         DirectoryTests.Click(CType(d, frmRoutingGuide).lnkOk)
                                         Return True
                                     ElseIf TypeOf d Is frmContactRoutingGuides AndAlso Not bGuides Then
                                         ' The guide's own dialog is answered on a later round, once this one has returned.
                                         bGuides = True
                                         Dim g As frmContactRoutingGuides = CType(d, frmContactRoutingGuides)
                                         ' The clicks are posted with BeginInvoke so they run
                                         ' after the handler returns. The guide dialog they open
                                         ' then reaches the handler in its own turn.
                                         g.BeginInvoke(New MethodInvoker(Sub()
                                                                             DirectoryTests.Click(g.lnkAddRoutingGuide)
                                                                             DirectoryTests.Click(g.lnkEditRoutingGuideDetails)
                                                                         End Sub))
                                     End If
                                     Return False
                                 End Function
        ' Opened returns the rules window that appears at the end of this chain of dialogs,
        ' started from the contact's routing guides link.
        Dim r As frmRoutingGuideRules = ClientSession.Opened(Of frmRoutingGuideRules)(Sub() DirectoryTests.Click(c.lnkRoutingGuides))
        DirectoryTests.Run("File.New")
        ClientSession.OnUI(Sub() r.txtRuleDescription.Text = "Beer goes by reefer")
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ' The guide ID is read on the UI thread before the window closes, so the rebuilt window
        ' below can load the same guide.
        Dim intGuideID As Integer = ClientSession.OnUI(Function() r.RoutingGuideID)
        ClientSession.OnUI(Sub() r.Close())

        ClientSession.OnUI(Sub()
                               ' The window is built by hand like the helper below does, with the
                               ' guide ID set before Show. The rules are read right after Show, so
                               ' they load while the window is being shown.
                               r = New frmRoutingGuideRules
                               r.MdiParent = basMain.pfrmMDIMain
                               r.RoutingGuideID = intGuideID
                               r.Show()
                               Assert.Equal({"Beer goes by reefer"}, r.tflvwRules.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
                               r.Close()
                               c.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>
    ''' A note is added in the contact's events window, deleted with the Delete key, and must be
    ''' absent even after switching to show all events.
    ''' </summary>
    <Fact>
    Public Sub ANoteAddedToAContactIsGoneOnceDeleted()
        Dim c As frmContact = CType(ClientSession.RunFunction("Directory.Contacts.New"), frmContact)
        ClientSession.OnUI(Sub()
                               c.ContactID = 3
                               c.Modified = False
                           End Sub)
        Dim strNotes As String() = Nothing
        Dim bAdded As Boolean
        ' The outer handler only accepts the events window and posts its whole script. Inside, it
        ' replaces itself with a handler that fills and confirms the note dialog.
        ClientSession.OnDialog = Function(d)
                                     Dim v As frmEvents = TryCast(d, frmEvents)
                                     If v Is Nothing Then Return False
                                     v.BeginInvoke(New MethodInvoker(Sub()
                                                                         ClientSession.OnDialog = Function(g)
                                                                                                      If Not TypeOf g Is frmGenericEvent Then Return False
                                                                                                      CType(g, frmGenericEvent).txtComments.Text = "Call back Monday"
                                                                                                      DirectoryTests.Click(CType(g, frmGenericEvent).lnkOk)
                                                                                                      Return True
                                                                                                  End Function
                                                                         DirectoryTests.Click(v.lnkAddNote)
                                                                         ' Column 2 holds the note text. The result is only
                                                                         ' recorded here and asserted on the test thread
                                                                         ' after the click has returned.
                                                                         bAdded = DirectoryTests.Pick(v.tflvwResults, 2, "Call back Monday")
                                                                         ' A Yes answer is queued before the key press so
                                                                         ' that the delete confirmation is answered.
                                                                         ClientSession.Answers.Enqueue(DialogResult.Yes)
                                                                         ' The protected OnKeyDown is invoked through
                                                                         ' reflection, raising KeyDown on the list as if
                                                                         ' Delete were pressed while it has the selected
                                                                         ' note.
                                                                         GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.tflvwResults, {New KeyEventArgs(Keys.Delete)})
                                                                         ' Switching to all events means a missing note
                                                                         ' cannot be explained by a filter hiding it, so
                                                                         ' absence means it was deleted.
                                                                         v.optShowAllEvents.Checked = True
                                                                         strNotes = v.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray
                                                                         v.Close()
                                                                     End Sub))
                                     Return True
                                 End Function
        ' Clicking the events link starts the whole posted script; the events window is closed
        ' inside that script, before the checks below run.
        DirectoryTests.Click(c.lnkContactEvents)
        ClientSession.OnUI(Sub() c.Close())

        Assert.True(bAdded)
        Assert.Equal({"Are you sure you want to delete the selected note?"}, ClientSession.Messages)
        Assert.DoesNotContain("Call back Monday", strNotes)
    End Sub

    ''' <summary>The rules window of a new routing guide of the seed contact 3, opened as the guide's Edit Details opens it, on a new rule (File.New).</summary>
    Private Shared Function NewRuleOfANewRoutingGuide() As frmRoutingGuideRules
        ' ClientSession.Start is called first. A routing guide for contact 3 is then created
        ' directly through the rate profiles service, and the message list is cleared so each test
        ' sees only its own messages.
        ClientSession.Start()
        Dim intGuideID As Integer = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IRateProfiles)), BridaLin.IRateProfiles).SaveRoutingGuide(basMain.pRequestSettings, 1, 1, 0, 3, 0, 0, "admin")
        ClientSession.Messages.Clear()
        Dim r As frmRoutingGuideRules = ClientSession.OnUI(Function()
                                                               ' The window is created on the UI thread as an MDI
                                                               ' child of the main window, which is what lets the
                                                               ' File functions run by Run reach it.
                                                               Dim f As New frmRoutingGuideRules With {.MdiParent = basMain.pfrmMDIMain}
                                                               f.RoutingGuideID = intGuideID
                                                               f.Show()
                                                               Return f
                                                           End Function)
        ' File.New leaves the window on a new, unsaved rule, which is the starting point both
        ' callers expect.
        DirectoryTests.Run("File.New")
        Return r
    End Function

    <Fact>
    Public Sub ANewRuleIsSavedAfterTheDetailDialogOfItIsCancelled()
        Dim r As frmRoutingGuideRules = NewRuleOfANewRoutingGuide()
        ClientSession.OnUI(Sub() r.txtRuleDescription.Text = "Kept after a cancel")
        ClientSession.OnDialog = Function(d)
                                     If Not TypeOf d Is frmRoutingGuideRuleDetail Then Return False
                                     DirectoryTests.Click(CType(d, frmRoutingGuideRuleDetail).lnkCancel)
                                     Return True
                                 End Function
        DirectoryTests.Click(r.lnkAddDetail)
        DirectoryTests.Run("File.Save")
        ' The rules are read while the window is still open, because closing it disposes the list.
        Dim strRules As String() = ClientSession.OnUI(Function() r.tflvwRules.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        ClientSession.OnUI(Sub() r.Close())

        Assert.Empty(ClientSession.Messages)
        Assert.Equal({"Kept after a cancel"}, strRules)
    End Sub

    <Fact>
    Public Sub ADetailWhoseCarrierCodeIsNotFoundKeepsNoServiceOfTheCarrierBefore()
        Dim r As frmRoutingGuideRules = NewRuleOfANewRoutingGuide()
        ClientSession.OnDialog = Function(d)
                                     Dim g As frmRoutingGuideRuleDetail = TryCast(d, frmRoutingGuideRuleDetail)
                                     If g Is Nothing Then Return False
                                     ' The detail is filled in a posted delegate so it runs once
                                     ' the dialog is live. The private txtAgentCode_Leave handler
                                     ' is invoked directly because setting Text does not raise
                                     ' Leave.
                                     g.BeginInvoke(New MethodInvoker(Sub()
                                                                         g.ContactID = 2
                                                                         g.cboServiceMode.SelectedIndex = 1
                                                                         g.txtAgentCode.Text = "NOSUCH"
                                                                         GetType(frmRoutingGuideRuleDetail).GetMethod("txtAgentCode_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {g.txtAgentCode, EventArgs.Empty})
                                                                         DirectoryTests.Click(g.lnkOk)
                                                                     End Sub))
                                     Return True
                                 End Function
        DirectoryTests.Click(r.lnkAddDetail)
        ' Columns 1 and 2 of the first detail show carrier and service; the fallback labels mean
        ' no service of the unknown carrier was kept.
        Dim strDetail As String = ClientSession.OnUI(Function() r.tflvwDetails.Items(0).SubItems(1).Text & "|" & r.tflvwDetails.Items(0).SubItems(2).Text)
        ClientSession.OnUI(Sub()
                               ' Modified is reset so that closing the window does not raise an
                               ' abandon prompt, which would add a second message.
                               r.Modified = False
                               r.Close()
                           End Sub)

        Assert.Equal({"Invalid contact code."}, ClientSession.Messages)
        Assert.Equal("(All Carriers)|(All Services)", strDetail)
    End Sub

End Class
