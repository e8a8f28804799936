Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>Rates: rate bases and their rates, rate profiles, the manual rate search and the rate histories.</summary>
<Collection("Client")>
Public Class RateTests

    ''' <summary>Saves a Manual rate base for the carrier FASTCAR through File.Save; returns its window.</summary>
    Private Shared Function NewRateBase(ByVal strDescription As String) As frmRateBase
        ' Chooses the rate base type by its exact text; FindStringExact gives -1 when no item
        ' matches, which would leave no type selected.
        Dim f As frmRateBase = CType(ClientSession.RunFunction("Directory.Rates.RateBases.New"), frmRateBase)
        ClientSession.OnUI(Sub() f.cboRateBaseType.SelectedIndex = f.cboRateBaseType.FindStringExact("Manual"))
        ' The carrier is picked through the agent link's contact search.
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ClientSession.OnUI(Sub()
                               f.txtRateBaseDescription.Text = strDescription
                               ' This fixed date is what the search test expects back on
                               ' reopening.
                               f.datRateBaseDate.Value = #1/15/2024#
                           End Sub)
        ' Assert.Empty stops the calling test right here if the save produced any message.
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ' The window is returned still open, so callers can use its links or close it.
        Return f
    End Function

    <Fact>
    Public Sub ANewRateBaseIsFoundBySearchAndOpensAsSaved()
        Dim f As frmRateBase = NewRateBase("Midwest 2024")
        ' The window is closed, so the one checked below is opened from the search.
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmRateBaseSearch = CType(ClientSession.RunFunction("Directory.Rates.RateBases.Search"), frmRateBaseSearch)
        ' Only part of the description is typed, and the find must still return "Midwest 2024".
        ClientSession.OnUI(Sub() s.txtRateBaseDescription.Text = "Midwest")
        DirectoryTests.Click(s.lnkFind)
        ' Pick is asserted True: a row with that description in column 1 must be listed.
        Assert.True(DirectoryTests.Pick(s.tflvwRateBases, 1, "Midwest 2024"))
        ' Activating the list opens the picked rate base in a new frmRateBase, which Opened
        ' returns.
        Dim r As frmRateBase = ClientSession.Opened(Of frmRateBase)(Sub() DirectoryTests.Activate(s.tflvwRateBases))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Manual", r.cboRateBaseType.Text)
                               Assert.Equal("FASTCAR", r.txtAgentCode.Text)
                               Assert.Equal("Fast Carriers Inc.", r.txtAgentName.Text)
                               ' The type, carrier code, carrier name and date must come back as
                               ' saved.
                               Assert.Equal(#1/15/2024#, r.datRateBaseDate.Value)
                               r.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ARateOfARateBaseComesBackOnReopeningItsRates()
        Dim f As frmRateBase = NewRateBase("Lanes 2024")
        ' Rates are edited in a window opened from the base's Edit Rates link; f stays open so the
        ' link can be clicked again.
        Dim r As frmRateBaseRates = ClientSession.Opened(Of frmRateBaseRates)(Sub() DirectoryTests.Click(f.lnkEditRates))
        ' File.New starts a blank rate in the rates window before its fields are filled.
        DirectoryTests.Run("File.New")
        ClientSession.OnUI(Sub()
                               r.txtOriginPoint.Text = "60601"
                               r.txtDestinationPoint.Text = "53202"
                               r.cboRateType.SelectedIndex = r.cboRateType.FindStringExact("Per Mile")
                               ' A Per Mile rate of 2.35 from origin 60601 to destination 53202.
                               r.tfdecRate.Value = 2.35D
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ' The rates window is closed and reopened from the same link, so the list comes from the
        ' stored rates.
        ClientSession.OnUI(Sub() r.Close())

        r = ClientSession.Opened(Of frmRateBaseRates)(Sub() DirectoryTests.Click(f.lnkEditRates))
        ClientSession.OnUI(Sub()
                               ' Subitems 1, 3 and 5 are origin, destination and type; exactly one
                               ' rate must be listed.
                               Assert.Equal({"60601|53202|Per Mile"}, r.tflvwRates.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(5).Text).ToArray)
                               ' On reopening, with no row picked, the rate box shows 2.35, the
                               ' only rate of this base.
                               Assert.Equal(2.35D, r.tfdecRate.Value)
                               r.Close()
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ANewCarrierRateProfileIsFoundBySearchAndOpensAsSaved()
        Dim f As frmRateProfile = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ClientSession.OnUI(Sub()
                               f.cboContactService.SelectedIndex = f.cboContactService.FindStringExact("Standard Truckload")
                               f.txtRateProfileDescription.Text = "Fast TL 2024"
                               f.datValidFromDate.Value = #1/1/2024#
                               f.datValidToDate.Value = #12/31/2024#
                               ' The FAK box is checked so the reopened profile can show that it
                               ' was kept.
                               f.chkHasFAKs.Checked = True
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmRateProfileSearch = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.Search"), frmRateProfileSearch)
        ' Valid on the date (not on one after its range) and Blanket Pricing Only (it has none).
        ClientSession.OnUI(Sub()
                               s.txtRateProfileDescription.Text = "Fast TL"
                               ' 1/1/2025 lies after the profile's 2024 range, so the first find
                               ' must not list it.
                               s.datValidDate.Value = #1/1/2025#
                           End Sub)
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwResults, 5, "Fast TL 2024"))
        ClientSession.OnUI(Sub()
                               s.datValidDate.Value = #6/1/2024#
                               ' 6/1/2024 is inside the range, but Blanket Pricing Only excludes
                               ' the profile.
                               s.chkBlanketPricingOnly.Checked = True
                           End Sub)
        DirectoryTests.Click(s.lnkFind)
        Assert.False(DirectoryTests.Pick(s.tflvwResults, 5, "Fast TL 2024"))
        ClientSession.OnUI(Sub() s.chkBlanketPricingOnly.Checked = False)
        DirectoryTests.Click(s.lnkFind)
        ' With the description and a date in range, the profile is listed; column 5 holds its
        ' description.
        Assert.True(DirectoryTests.Pick(s.tflvwResults, 5, "Fast TL 2024"))
        Dim p As frmRateProfile = ClientSession.Opened(Of frmRateProfile)(Sub() DirectoryTests.Activate(s.tflvwResults))
        ClientSession.OnUI(Sub()
                               ' optCarrier was never set above, yet the reopened profile shows it
                               ' checked, along with the saved service, dates and FAKs.
                               Assert.True(p.optCarrier.Checked)
                               Assert.Equal("FASTCAR", p.txtAgentCode.Text)
                               Assert.Equal("Standard Truckload", p.cboContactService.Text)
                               Assert.Equal(#1/1/2024#, p.datValidFromDate.Value)
                               Assert.Equal(#12/31/2024#, p.datValidToDate.Value)
                               Assert.True(p.chkHasFAKs.Checked)
                               p.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>A percentage pricing method keeps its factor as a fraction (15 is saved as 0.15) and shows it as a
    ''' percentage again; a flat factor is kept as entered.</summary>
    <Theory>
    <InlineData(BridaLin.clsTFEnums.CustomerPricingMethodID.MarkUpNetFreightByPercentage, 15, 0.15)>
    <InlineData(BridaLin.clsTFEnums.CustomerPricingMethodID.PercentOfCurrentGrossMargin, 40, 0.4)>
    <InlineData(BridaLin.clsTFEnums.CustomerPricingMethodID.FlatFactor, 25, 25)>
    Public Sub ACustomerProfilesPricingFactorIsSavedAsAFractionOnlyForPercentMethods(ByVal intMethod As Integer, ByVal decEntered As Decimal, ByVal decSaved As Decimal)
        Dim f As frmRateProfile = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        ClientSession.OnUI(Sub()
                               ' The profile is made a customer one, with Indirect checked, before
                               ' its contact is picked.
                               f.optCustomer.Checked = True
                               f.optIndirect.Checked = True
                           End Sub)
        DirectoryTests.PickContact(f.lnkGetAgentCode, "STANDIN")
        ClientSession.OnUI(Sub()
                               f.cboContactService.SelectedIndex = 0
                               ' The method ID is part of the description, so each InlineData row
                               ' saves a profile with its own name.
                               f.txtRateProfileDescription.Text = "Pricing " & intMethod
                               f.datValidFromDate.Value = #1/1/2024#
                               f.datValidToDate.Value = #12/31/2024#
                               ' The method is picked by ComboItem ID; Single throws unless
                               ' exactly one item has that ID.
                               f.cboCustomerPricingMethod.SelectedItem = f.cboCustomerPricingMethod.Items.Cast(Of basStringUtils.ComboItem).Single(Function(i) i.ID = intMethod)
                               f.tfdecCustomerPricingMethodFactor.Value = decEntered
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        Dim intID As Integer = ClientSession.OnUI(Function() f.RateProfileID)
        ' The stored factor is read straight from IRateProfiles, not from the window, so it shows
        ' what was saved rather than what is displayed.
        Dim objStored As DataRow = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IRateProfiles)), BridaLin.IRateProfiles).GetRateProfile(basMain.pRequestSettings, 1, 1, intID, False).Tables("RateProfiles").Rows(0)
        ' A percent method stores the entered value divided by 100 (15 as 0.15, 40 as 0.4); the
        ' flat factor stores 25 as 25.
        Assert.Equal(decSaved, CDec(objStored("CustomerPricingMethodFactor")))

        ClientSession.OnUI(Sub() f.Close())
        f = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        ClientSession.OnUI(Sub()
                               ' Setting RateProfileID on a fresh window loads the saved profile,
                               ' as OpenDetailsOfSeedProfile also does.
                               f.RateProfileID = intID
                               Assert.Equal(intMethod, CType(f.cboCustomerPricingMethod.SelectedItem, basStringUtils.ComboItem).ID)
                               ' The factor shows as entered again, so the stored 0.15 appears as
                               ' 15.
                               Assert.Equal(decEntered, f.tfdecCustomerPricingMethodFactor.Value)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub TheManualRateSearchShowsTheCarriersRatesFromAnOriginWithTheCarrier()
        Dim f As frmRateSearch = CType(ClientSession.RunFunction("Tools.RateSearch.SearchManualRates"), frmRateSearch)
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ' "606" is typed as a partial origin point.
        ClientSession.OnUI(Sub() f.txtOriginPoint.Text = "606")
        DirectoryTests.Click(f.lnkFind)
        ClientSession.OnUI(Sub()
                               ' Each row joins carrier, rate base, rate type, origin and
                               ' destination, taken from the item text and subitems 1, 3, 4 and 6.
                               Dim strRows As String() = f.tflvwRates.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(3).Text & "|" & i.SubItems(4).Text & "|" & i.SubItems(6).Text).ToArray
                               ' The seed lane from 60601 to 46204 must be among the results.
                               Assert.Contains("Fast Carriers Inc.|Seed lanes 2024|Per Mile|60601|46204", strRows)
                               ' The origin of every listed row (the fourth field) must start with
                               ' 606, so nothing outside the typed prefix is shown.
                               Assert.All(strRows, Sub(r) Assert.StartsWith("606", r.Split("|"c)(3)))
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Theory>
    <InlineData("Tools.RateSearch.CustomerRateHistory", "ACME", "Acme Manufacturing|Fast Carriers Inc.|PRO1001")>
    <InlineData("Tools.RateSearch.CarrierRateHistory", "FASTCAR", "Fast Carriers Inc.|Acme Manufacturing|PRO1001")>
    Public Sub TheRateHistoryShowsTheContactsInvoicedLoadsInTheDateRange(ByVal strFunction As String, ByVal strCode As String, ByVal strRow As String)
        ' The customer history lists the bill-to before the carrier, and the carrier history the
        ' other way round; both show PRO1001.
        Dim f As frmRateHistory = CType(ClientSession.RunFunction(strFunction), frmRateHistory)
        DirectoryTests.PickContact(f.lnkGetBillToOrAgentCode, strCode)
        ClientSession.OnUI(Sub()
                               f.datPRODateFrom.Value = #2/1/2024#
                               ' The range covers February 2024, up to the 29th of that leap year.
                               f.datPRODateTo.Value = #2/29/2024#
                           End Sub)
        DirectoryTests.Click(f.lnkFind)
        ' Exactly one row must be listed, with its first three columns joined.
        Assert.Equal({strRow}, ClientSession.OnUI(Function() f.tflvwResults.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text).ToArray))
        ' Moving the start to 3/1/2024 puts it after the end date of 2/29/2024, so the find must
        ' return no rows.
        ClientSession.OnUI(Sub() f.datPRODateFrom.Value = #3/1/2024#)
        DirectoryTests.Click(f.lnkFind)
        Assert.Equal(0, ClientSession.OnUI(Function() f.tflvwResults.Items.Count))
        ClientSession.OnUI(Sub() f.Close())
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ARowOfTheRateHistoryOpensNoLoadForAUserWhoMayNotViewLoads()
        ClientSession.Start()
        ' newhire (no rights to view loads) with the seed password, which it keeps at the forced change.
        CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.ISystemUtilities)), BridaLin.ISystemUtilities).SaveSubscriberLoginPassword(basMain.pRequestSettings, 2, "welcome")
        Try
            ' The handler answers the forced password change with the same password.
            ClientSession.OnDialog = ToolsTests.AnswerPassword("welcome", "welcome")
            ' Login returns whether it succeeded; on failure, the session's messages become the
            ' assert's message.
            Assert.True(ClientSession.Login("newhire", "welcome"), String.Join(vbLf, ClientSession.Messages))
            Dim f As frmRateHistory = CType(ClientSession.RunFunction("Tools.RateSearch.CustomerRateHistory"), frmRateHistory)
            DirectoryTests.Click(f.lnkFind)
            Assert.True(DirectoryTests.Pick(f.tflvwResults, 2, "PRO1001"))
            ' Open load windows are counted before the row is activated, and the count must be the
            ' same afterwards.
            Dim intLoads As Integer = ClientSession.OnUI(Function() Application.OpenForms.OfType(Of frmLoad).Count)
            DirectoryTests.Activate(f.tflvwResults)
            Assert.Equal(intLoads, ClientSession.OnUI(Function() Application.OpenForms.OfType(Of frmLoad).Count))
            ClientSession.OnUI(Sub() f.Close())
            Assert.Empty(ClientSession.Messages)
        Finally
            ' OnDialog is cleared and admin logs back in, so later tests run as admin without this
            ' handler.
            ClientSession.OnDialog = Nothing
            Assert.True(ClientSession.Login("admin", "admin"))
        End Try
    End Sub

    ''' <summary>Raises a control's Enter or Leave as moving the focus into or out of it does.</summary>
    Private Shared Sub Focus(ByVal objControl As Control, ByVal strEvent As String)
        ' "On" & strEvent names the protected OnEnter or OnLeave of Control, reached through
        ' reflection; any other name makes GetMethod return Nothing, and the call on it throws.
        GetType(Control).GetMethod("On" & strEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objControl, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ACustomerZipTypedOnARateProfileFillsCityAndStateAndTheCustomerIsSavedWithIt()
        Dim f As frmRateProfile = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ClientSession.OnUI(Sub()
                               ' Index 0 takes the first service in the list, whatever it is.
                               f.cboContactService.SelectedIndex = 0
                               f.txtRateProfileDescription.Text = "Zip customers"
                               f.datValidFromDate.Value = #1/1/2024#
                               f.datValidToDate.Value = #12/31/2024#
                           End Sub)
        Dim strKnown As String = "", strUnknown As String = ""
        ' bSearched lets the handler fill only the first contact search; any later one gets False.
        Dim bSearched As Boolean = False
        ' Clicking Add Customer leads first to a contact search, where the typed code is found and
        ' activated, then to the customer window, where zips are tried.
        ClientSession.OnDialog = Function(d)
                                     If TypeOf d Is frmContactSearch AndAlso Not bSearched Then
                                         bSearched = True
                                         Dim s As frmContactSearch = CType(d, frmContactSearch)
                                         s.txtCode.Text = "ACME"
                                         DirectoryTests.Click(s.lnkFind)
                                         DirectoryTests.Activate(s.tflvwContacts)
                                     ElseIf TypeOf d Is frmRateProfileCustomer Then
                                         Dim c As frmRateProfileCustomer = CType(d, frmRateProfileCustomer)
                                         ' Enter and Leave around each typed zip act out the focus
                                         ' passing through the box, so the form handles the zip as
                                         ' when the user tabs through it.
                                         Focus(c.txtZip, "Enter")
                                         c.txtZip.Text = "53202"
                                         Focus(c.txtZip, "Leave")
                                         strKnown = c.txtCity.Text & "|" & c.txtState.Text
                                         Focus(c.txtZip, "Enter")
                                         ' A zip with no match comes next; the assert after the
                                         ' click expects the city and state to still show
                                         ' Milwaukee, WI.
                                         c.txtZip.Text = "00001"
                                         Focus(c.txtZip, "Leave")
                                         strUnknown = c.txtCity.Text & "|" & c.txtState.Text
                                         ' The known zip is put back without Enter or Leave, and a
                                         ' street is added before OK.
                                         c.txtZip.Text = "53202"
                                         c.txtStreet.Text = "77 Lake Dr"
                                         DirectoryTests.Click(c.lnkOk)
                                         Return True
                                     End If
                                     Return False
                                 End Function
        ' Both dialogs appear during this click, and the handler sets both captured city|state
        ' strings.
        DirectoryTests.Click(f.lnkAddCustomer)
        Assert.Equal("Milwaukee|WI", strKnown)
        Assert.Equal("Milwaukee|WI", strUnknown)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        Dim intID As Integer = ClientSession.OnUI(Function() f.RateProfileID)
        ClientSession.OnUI(Sub() f.Close())

        f = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        ClientSession.OnUI(Sub()
                               f.RateProfileID = intID
                               ' Columns 0, 2, 3, 4 and 5 are code, street, city, state and zip;
                               ' exactly one customer must have been saved.
                               Assert.Equal({"ACME|77 Lake Dr|Milwaukee|WI|53202"}, f.tflvwCustomers.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", {0, 2, 3, 4, 5}.Select(Function(n) i.SubItems(n).Text))).ToArray)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ClosingThePricingProfileSearchWithoutAPickLeavesTheSavedProfileUnlinked()
        Dim f As frmRateProfile = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        DirectoryTests.PickContact(f.lnkGetAgentCode, "FASTCAR")
        ClientSession.OnUI(Sub()
                               f.cboContactService.SelectedIndex = 0
                               f.txtRateProfileDescription.Text = "Unlinked 2024"
                               f.datValidFromDate.Value = #1/1/2024#
                               f.datValidToDate.Value = #12/31/2024#
                           End Sub)
        ' Closes the pricing profile search without a pick; any other window gets False.
        ClientSession.OnDialog = Function(d)
                                     If Not TypeOf d Is frmRateProfileSearch Then Return False
                                     d.Close()
                                     Return True
                                 End Function
        DirectoryTests.Click(f.lnkSpecificPricingProfile)
        ' The save follows the closed search, so the profile is saved with no specific pricing
        ' profile.
        DirectoryTests.Run("File.Save")
        ClientSession.OnUI(Sub()
                               Assert.Equal("", f.txtSpecificPricingProfile.Text)
                               ' After the save, Modified is False and the pricing profile box is
                               ' still empty.
                               Assert.False(f.Modified)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>A fuel surcharge step saved from the rate profile details through File.Save: a "% of Net" factor is
    ''' kept as a fraction (12 is saved as 0.12), a per-distance factor as entered; both show as entered again.</summary>
    <Theory>
    <InlineData("% of Net", 12, 0.12)>
    <InlineData("Per Distance Unit", 0.35, 0.35)>
    Public Sub AFuelSurchargeStepOfARateProfileComesBackOnReopeningItsDetails(ByVal strMethod As String, ByVal decEntered As Decimal, ByVal decSaved As Decimal)
        Dim f As frmRateProfileDetails = OpenDetailsOfSeedProfile()
        ' Index 2 is the tab holding the fuel surcharge list; File.New starts a blank step there.
        ClientSession.OnUI(Sub() f.tabMain.SelectedIndex = 2)
        DirectoryTests.Run("File.New")
        ' The two InlineData rows use different ranges, 3 to 3.99 and 4 to 4.99, so each saves a
        ' step of its own.
        Dim decFrom As Decimal = If(strMethod.Contains("%"), 3D, 4D)
        ClientSession.OnUI(Sub()
                               f.tfdecFuelSurchargeAverageAmountFrom.Value = decFrom
                               f.tfdecFuelSurchargeAverageAmountTo.Value = decFrom + 0.99D
                               ' The method is set by its text, which must match an item of the
                               ' combo.
                               f.cboFuelSurchargePricingMethod.Text = strMethod
                               f.tfdecFuelSurchargePricingMethodFactor.Value = decEntered
                           End Sub)
        DirectoryTests.Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ' The step is read back from GetRateProfileDetails by its From amount; Single requires
        ' exactly one step with that amount.
        Dim objStored As DataRow = CType(basMain.pobjRemotingHelper.GetObject(GetType(BridaLin.IRateProfiles)), BridaLin.IRateProfiles).GetRateProfileDetails(basMain.pRequestSettings, 1, 1, 1).Tables("RateProfileFuelSurchargeDetails").Select("FuelSurchargeAverageAmountFrom = " & decFrom).Single
        ' "% of Net" stores 12 as 0.12; the per distance factor stores 0.35 unchanged.
        Assert.Equal(decSaved, CDec(objStored("FuelSurchargePricingMethodFactor")))
        ClientSession.OnUI(Sub() f.Close())

        f = OpenDetailsOfSeedProfile()
        ClientSession.OnUI(Sub()
                               f.tabMain.SelectedIndex = 2
                               ' Selecting the row whose From equals decFrom fills the method and
                               ' factor boxes, which must show the values as entered.
                               f.tflvwFuelSurcharge.Items.Cast(Of ListViewItem).Single(Function(i) CDec(i.Text) = decFrom).Selected = True
                               Assert.Equal(strMethod, f.cboFuelSurchargePricingMethod.Text)
                               Assert.Equal(decEntered, f.tfdecFuelSurchargePricingMethodFactor.Value)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>Opens the seed rate profile and its pricing and FAK details from it, as its link does.</summary>
    Private Shared Function OpenDetailsOfSeedProfile() As frmRateProfileDetails
        Dim p As frmRateProfile = CType(ClientSession.RunFunction("Directory.Rates.RateProfiles.New"), frmRateProfile)
        ClientSession.OnUI(Sub()
                               ' Setting RateProfileID loads the seed profile; Modified is cleared
                               ' so that p counts as unchanged when it is closed below.
                               p.RateProfileID = 1
                               p.Modified = False
                           End Sub)
        ' Opened clicks the details link and returns the frmRateProfileDetails that appears.
        Dim d As frmRateProfileDetails = ClientSession.Opened(Of frmRateProfileDetails)(Sub() DirectoryTests.Click(p.lnkRateProfileDetails))
        ' Only the profile window is closed; the details window stays open and is returned.
        ClientSession.OnUI(Sub() p.Close())
        Return d
    End Function

End Class
