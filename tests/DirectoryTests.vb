Imports System.Windows.Forms
Imports PRILAVEX

''' <summary>The Directory menu's lists and records: each kind saved through File.Save and read back on reopening.</summary>
<Collection("Client")>
Public Class DirectoryTests

    ''' <summary>Runs a main-window function on the active window (File.New, File.Save, ...).</summary>
    Friend Shared Sub Run(ByVal strFunction As String)
        ' The function runs on the UI thread through the main window, so it acts on whichever
        ' child window is active; tests activate a window first when another one was used last.
        ClientSession.OnUI(Sub() basMain.pfrmMDIMain.RunApplicationFunction(strFunction))
    End Sub

    ''' <summary>Closes the window (no message shown so far) and opens the function's window again.</summary>
    Friend Shared Function Reopen(Of T As Form)(ByVal objForm As Form, ByVal strFunction As String) As T
        ' The check comes before closing, so a save that was refused with a message fails here and
        ' not as a confusing later mismatch.
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() objForm.Close())
        ' RunFunction opens a fresh window for the same function, so the checks that follow read
        ' stored data and not the edited instance.
        Return CType(ClientSession.RunFunction(strFunction), T)
    End Function

    ''' <summary>Selects the list row whose column shows the text; False when none does.</summary>
    Friend Shared Function Pick(ByVal objList As ListView, ByVal intColumn As Integer, ByVal strText As String) As Boolean
        Return ClientSession.OnUI(Function()
                                      ' The first row whose given column matches exactly is used.
                                      ' A row with fewer subitems than intColumn makes SubItems
                                      ' throw ArgumentOutOfRangeException.
                                      Dim objItem As ListViewItem = objList.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems(intColumn).Text = strText)
                                      If objItem Is Nothing Then Return False
                                      ' The old selection is cleared first so that exactly one row
                                      ' ends up selected; Activate and SelectedItems(0) in the
                                      ' callers rely on that.
                                      objList.SelectedItems.Clear()
                                      objItem.Selected = True
                                      Return True
                                  End Function)
    End Function

    ''' <summary>Clicks a link label as the user does.</summary>
    Friend Shared Sub Click(ByVal objLink As LinkLabel)
        ' The protected OnLinkClicked is invoked through reflection for the first link. This
        ' raises LinkClicked as a click would, and an exception from the handler arrives wrapped
        ' in TargetInvocationException.
        ClientSession.OnUI(Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objLink, {New LinkLabelLinkClickedEventArgs(objLink.Links(0))}))
    End Sub

    ''' <summary>Opens the selected list row as a double click does.</summary>
    Friend Shared Sub Activate(ByVal objList As ListView)
        ' Invoking the protected OnItemActivate raises ItemActivate, whose handler opens whatever
        ' rows are selected, so a row must be selected first, usually with Pick.
        ClientSession.OnUI(Sub() GetType(ListView).GetMethod("OnItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(objList, {EventArgs.Empty}))
    End Sub

    ''' <summary>Answers the contact search the link opens by finding the code and opening the contact.</summary>
    Friend Shared Sub PickContact(ByVal objLink As LinkLabel, ByVal strCode As String)
        ' The handler is set before the click, because the link opens the search. The result of
        ' Pick is ignored, so an unknown code activates the list with no row selected by it.
        ClientSession.OnDialog = Function(d)
                                     Dim s As frmContactSearch = TryCast(d, frmContactSearch)
                                     If s Is Nothing Then Return False
                                     s.txtCode.Text = strCode
                                     Click(s.lnkFind)
                                     Pick(s.tflvwContacts, 0, strCode)
                                     Activate(s.tflvwContacts)
                                     Return True
                                 End Function
        Click(objLink)
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub GLCodesSavesACodeWithItsAccountsByInvoiceType(ByVal bCharge As Boolean)
        ' The theory runs twice, once as a charge code and once as a cost code, each with its own
        ' code so the two runs do not collide.
        Dim f As frmGLCodes = CType(ClientSession.RunFunction("Directory.GLCodes"), frmGLCodes)
        Dim strCode As String = If(bCharge, "4000", "5000")
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.txtGLCode.Text = strCode
                               f.txtGLCodeDescription.Text = "Freight " & strCode
                               ' Only one option is set. On reopening optCharge must equal
                               ' bCharge, so the cost run expects it unchecked.
                               If bCharge Then f.optCharge.Checked = True Else f.optCost.Checked = True
                               f.txtAccountName.Text = "Account " & strCode
                               f.txtSubAccountName.Text = "Category " & strCode
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmGLCodes)(f, "Directory.GLCodes")
        Assert.True(Pick(f.tflvwGLCodes, 0, strCode))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Freight " & strCode, f.txtGLCodeDescription.Text)
                               Assert.Equal(bCharge, f.optCharge.Checked)
                               Assert.Equal("Account " & strCode, f.txtAccountName.Text)
                               Assert.Equal("Category " & strCode, f.txtSubAccountName.Text)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub BankAccountsSavesAnAccountWithItsCheckReport()
        Dim f As frmBankAccounts = CType(ClientSession.RunFunction("Directory.BankAccounts"), frmBankAccounts)
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.txtBankName.Text = "First Bank"
                               f.txtAccountName.Text = "Operating"
                               f.txtAccountNumber.Text = "123456"
                               ' Value is a decimal, which is why the assertion after reopening
                               ' compares it with 1001D.
                               f.tfdecNextCheckNumber.Value = 1001
                               f.cboAPCheckReport.SelectedIndex = f.cboAPCheckReport.FindStringExact("A/P Check")
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmBankAccounts)(f, "Directory.BankAccounts")
        ' The account is looked up by column 1, the account name, and not by the first column.
        Assert.True(Pick(f.tflvwBankAccounts, 1, "Operating"))
        ClientSession.OnUI(Sub()
                               Assert.Equal("First Bank", f.txtBankName.Text)
                               Assert.Equal("123456", f.txtAccountNumber.Text)
                               Assert.Equal(1001D, f.tfdecNextCheckNumber.Value)
                               Assert.Equal("A/P Check", f.cboAPCheckReport.Text)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ChargesSavesAChargeWithItsType()
        Dim f As frmCharges = CType(ClientSession.RunFunction("Directory.Charges"), frmCharges)
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.txtChargeCode.Text = "LUM"
                               f.txtChargeDescription.Text = "Lumper"
                               f.txtExportChargeCode.Text = "4100"
                               ' The charge type is set through the combo's Text and not its
                               ' index, and must read back the same after reopening.
                               f.cboChargeType.Text = "Accessorial"
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmCharges)(f, "Directory.Charges")
        ' Column 1 holds the charge code in this list.
        Assert.True(Pick(f.tflvwCharges, 1, "LUM"))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Lumper", f.txtChargeDescription.Text)
                               Assert.Equal("4100", f.txtExportChargeCode.Text)
                               Assert.Equal("Accessorial", f.cboChargeType.Text)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub EquipmentTypesSavesATypeWithItsSpace()
        Dim f As frmEquipmentTypes = CType(ClientSession.RunFunction("Directory.EquipmentTypes"), frmEquipmentTypes)
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.cboSystemOfMeasurement.Text = "Metric"
                               f.txtEquipmentTypeDescription.Text = "Box 12m"
                               f.tfdecAvailableLength.Value = 12
                               f.tfdecAvailableWeight.Value = 20000
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmEquipmentTypes)(f, "Directory.EquipmentTypes")
        ' Column 1 holds the description in this list.
        Assert.True(Pick(f.tflvwEquipmentTypes, 1, "Box 12m"))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Metric", f.cboSystemOfMeasurement.Text)
                               Assert.Equal(12D, f.tfdecAvailableLength.Value)
                               Assert.Equal(20000D, f.tfdecAvailableWeight.Value)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Theory>
    <InlineData("Directory.EquipmentTypes")>
    <InlineData("Directory.GLCodes")>
    Public Sub ClearingTheListSelectionLeavesNoRecordToDelete(ByVal strFunction As String)
        ' For GL codes a record is saved first so that a row is selected. For equipment types the
        ' test relies on a row already being selected when the window opens.
        Dim f As Form = ClientSession.RunFunction(strFunction)
        Dim g As frmGLCodes = TryCast(f, frmGLCodes)
        If g IsNot Nothing Then
            Run("File.New")
            ClientSession.OnUI(Sub()
                                   g.txtGLCode.Text = "4900"
                                   g.txtGLCodeDescription.Text = "Detention"
                                   g.txtAccountName.Text = "Account 4900"
                               End Sub)
            Run("File.Save")
        End If
        Dim objList As ListView = If(g Is Nothing, CType(f, frmEquipmentTypes).tflvwEquipmentTypes, g.tflvwGLCodes)
        Dim bDelete As Boolean = ClientSession.OnUI(Function()
                                                        ' Exactly one row must be selected before clearing,
                                                        ' so the disabled delete that follows comes from the
                                                        ' clearing and not from an empty list.
                                                        Assert.Equal(1, objList.SelectedItems.Count)
                                                        objList.SelectedItems.Clear()
                                                        Return basMain.pfrmMDIMain.IsApplicationFunctionEnabled("File.Delete")
                                                    End Function)
        ' The window is closed before the asserts, so a failing assert does not leave it open for
        ' later tests.
        ClientSession.OnUI(Sub() f.Close())
        Assert.False(bDelete)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub PaymentTermsSavesTermsWithTheirDays()
        Dim f As frmPaymentTerms = CType(ClientSession.RunFunction("Directory.PaymentTerms"), frmPaymentTerms)
        Run("File.New")
        ClientSession.OnUI(Sub()
                               f.txtPaymentTermsDescription.Text = "Net 45"
                               f.tfdecNumberOfDays.Value = 45
                           End Sub)
        Run("File.Save")

        f = Reopen(Of frmPaymentTerms)(f, "Directory.PaymentTerms")
        Assert.True(Pick(f.tflvwPaymentTerms, 0, "Net 45"))
        ClientSession.OnUI(Sub()
                               Assert.Equal(45D, f.tfdecNumberOfDays.Value)
                               f.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub AnAirportSavedFromNewIsFoundBySearchAndOpens()
        Dim f As frmAirport = CType(ClientSession.RunFunction("Directory.Airports.New"), frmAirport)
        ClientSession.OnUI(Sub()
                               ' The code is typed in lower case but found below in upper case, so
                               ' the saved code must be upper-cased.
                               f.txtAirportCode.Text = "mke"
                               f.txtAirportName.Text = "Mitchell International"
                               f.txtCity.Text = "Milwaukee"
                               f.txtState.Text = "WI"
                           End Sub)
        Run("File.Save")
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmAirportSearch = CType(ClientSession.RunFunction("Directory.Airports.Search"), frmAirportSearch)
        ClientSession.OnUI(Sub() s.txtAirportCode.Text = "MK")
        Click(s.lnkFind)
        Assert.True(Pick(s.tflvwAirports, 0, "MKE"))
        Dim a As frmAirport = ClientSession.Opened(Of frmAirport)(Sub() Activate(s.tflvwAirports))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Mitchell International", a.txtAirportName.Text)
                               Assert.Equal("Milwaukee", a.txtCity.Text)
                               Assert.Equal("WI", a.txtState.Text)
                               a.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>
    ''' The save is refused because the name is missing, yet the window still counts as edited, so
    ''' closing it asks to abandon; the Yes answer is queued before the close.
    ''' </summary>
    <Fact>
    Public Sub AnAirportSaveRefusedForAMissingNameStillAsksBeforeItsEditsAreAbandoned()
        Dim f As frmAirport = CType(ClientSession.RunFunction("Directory.Airports.New"), frmAirport)
        ClientSession.OnUI(Sub()
                               f.txtAirportCode.Text = "rfd"
                               f.txtCity.Text = "Rockford"
                           End Sub)
        Run("File.Save")
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnUI(Sub() f.Close())
        ' The order matters: the refused-save message must come before the abandon question.
        Assert.Equal({"Airport name required.", "Abandon changes?"}, ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub AZipCodeSavedFromNewIsFoundBySearchAndOpens()
        Dim f As frmZipCodes = CType(ClientSession.RunFunction("Directory.ZipsPostCodes.New"), frmZipCodes)
        ClientSession.OnUI(Sub()
                               f.tfcouCountry.Value = "US"
                               f.txtZipCode.Text = "53703"
                               f.txtCity.Text = "Madison"
                               f.txtState.Text = "WI"
                           End Sub)
        Run("File.Save")
        ' Read with a country code, the window's default indexer returns the zip code it holds for
        ' that country.
        Assert.Equal("53703", ClientSession.OnUI(Function() f("US")))
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmZipCodesSearch = CType(ClientSession.RunFunction("Directory.ZipsPostCodes.Search"), frmZipCodesSearch)
        ClientSession.OnUI(Sub() s.txtZipCode.Text = "537")
        Click(s.lnkFind)
        Assert.True(Pick(s.tflvwZipCodes, 0, "53703"))
        Dim z As frmZipCodes = ClientSession.Opened(Of frmZipCodes)(Sub() Activate(s.tflvwZipCodes))
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub()
                               Assert.Equal("Madison", z.txtCity.Text)
                               Assert.Equal("WI", z.txtState.Text)
                               z.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub AZipCodeSavedUnderAnotherCountryStaysOpenBesideTheSameCodeOfTheFirst()
        Dim z As frmZipCodes = CType(ClientSession.RunFunction("Directory.ZipsPostCodes.New"), frmZipCodes)
        ' Setting the indexer for a country loads the existing record with that code, as the city
        ' assertion on this window below shows.
        ClientSession.OnUI(Sub() z("US") = "90001")
        Dim f As frmZipCodes = CType(ClientSession.RunFunction("Directory.ZipsPostCodes.New"), frmZipCodes)
        ClientSession.OnUI(Sub()
                               f.tfcouCountry.Value = "CA"
                               f.txtZipCode.Text = "90001"
                               f.txtCity.Text = "Toronto"
                               f.txtState.Text = "ON"
                           End Sub)
        ' Saving the same code under another country must raise no message, and the first window
        ' must keep showing its own record.
        Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub()
                               Assert.Equal("90001", f("CA"))
                               Assert.Equal("Los Angeles", z.txtCity.Text)
                               f.Close()
                               z.Close()
                           End Sub)
    End Sub

    <Fact>
    Public Sub ANewEmployeeIsFoundBySearchAndOpensAsSaved()
        Dim f As frmEmployee = CType(ClientSession.RunFunction("Directory.Employees.New"), frmEmployee)
        ClientSession.OnUI(Sub()
                               f.txtFirstName.Text = "Dana"
                               f.txtLastName.Text = "Whitfield"
                               f.txtTaxIDNumber.Text = "123-45-6789"
                               f.cboSex.Text = "Female"
                               f.cboRace.SelectedIndex = f.cboRace.FindStringExact("Other")
                               f.datHireDate.Value = #3/1/2020#
                               f.txtEmployeeCity.Text = "Gary"
                               f.txtEmployeeState.Text = "IN"
                               f.chkIsActive.Checked = True
                           End Sub)
        Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() f.Close())

        Dim s As frmEmployeeSearch = CType(ClientSession.RunFunction("Directory.Employees.Search"), frmEmployeeSearch)
        ClientSession.OnUI(Sub() s.txtLastName.Text = "Whit")
        Click(s.lnkFind)
        ' Column 1 holds the last name, which the partial search text must have matched.
        Assert.True(Pick(s.tflvwEmployees, 1, "Whitfield"))
        Dim e As frmEmployee = ClientSession.Opened(Of frmEmployee)(Sub() Activate(s.tflvwEmployees))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Dana", e.txtFirstName.Text)
                               Assert.Equal("Female", e.cboSex.Text)
                               Assert.Equal("Other", e.cboRace.Text)
                               Assert.Equal(#3/1/2020#, e.datHireDate.Value)
                               Assert.Equal("Gary", e.txtEmployeeCity.Text)
                               Assert.True(e.chkIsActive.Checked)
                               e.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    ''' <summary>Saves a new unit (model T680 of 2019) through Directory.Fleet.New, as the user fills its window, and closes it.</summary>
    Friend Shared Sub SaveUnit(ByVal strNumber As String, ByVal strDescription As String, ByVal strCategory As String, ByVal strSubCategory As String, ByVal strMake As String, ByVal strVIN As String)
        ' The categories are chosen by exact text in the order a user would fill them; a missing
        ' item leaves that combo at -1.
        Dim f As frmEquipment = CType(ClientSession.RunFunction("Directory.Fleet.New"), frmEquipment)
        ClientSession.OnUI(Sub()
                               f.txtEquipmentNumber.Text = strNumber
                               f.txtEquipmentDescription.Text = strDescription
                               f.cboEquipmentCategory1.SelectedIndex = f.cboEquipmentCategory1.FindStringExact(strCategory)
                               f.cboEquipmentCategory2.SelectedIndex = f.cboEquipmentCategory2.FindStringExact(strSubCategory)
                               f.txtEquipmentMake.Text = strMake
                               f.txtEquipmentModel.Text = "T680"
                               f.tfdecEquipmentYear.Value = 2019
                               f.txtVIN.Text = strVIN
                           End Sub)
        Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub NewFleetEquipmentIsFoundBySearchAvailableInItsCategoryAndOpensAsSaved()
        SaveUnit("T-101", "Day cab", "Tractor", "Sleeper", "Kenworth", "1XKYD49X0KJ000001")

        Dim s As frmEquipmentSearch = CType(ClientSession.RunFunction("Directory.Fleet.Search"), frmEquipmentSearch)
        ClientSession.OnUI(Sub()
                               s.txtEquipmentNumber.Text = "T-1"
                               s.cboEquipmentCategory1.SelectedIndex = s.cboEquipmentCategory1.FindStringExact("Tractor")
                               s.cboEquipmentCategory2.SelectedIndex = s.cboEquipmentCategory2.FindStringExact("Sleeper")
                           End Sub)
        Click(s.lnkFind)
        Assert.True(Pick(s.tflvwResults, 0, "T-101"))
        ' Columns 1, 2 and 4 of the selected row are joined, so one assertion checks category,
        ' sub-category and status.
        Assert.Equal("Tractor|Sleeper|Available", ClientSession.OnUI(Function() String.Join("|", {1, 2, 4}.Select(Function(n) s.tflvwResults.SelectedItems(0).SubItems(n).Text))))
        Dim e As frmEquipment = ClientSession.Opened(Of frmEquipment)(Sub() Activate(s.tflvwResults))
        ClientSession.OnUI(Sub()
                               Assert.Equal("Day cab", e.txtEquipmentDescription.Text)
                               Assert.Equal("Tractor", e.cboEquipmentCategory1.Text)
                               Assert.Equal("Sleeper", e.cboEquipmentCategory2.Text)
                               Assert.Equal("Kenworth", e.txtEquipmentMake.Text)
                               Assert.Equal(2019D, e.tfdecEquipmentYear.Value)
                               Assert.Equal("1XKYD49X0KJ000001", e.txtVIN.Text)
                               e.Close()
                               s.Close()
                           End Sub)
        Assert.Empty(ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub DriverDetailsSavedForAnEmployeeComeBackFromTheEmployee()
        Dim e As frmEmployee = CType(ClientSession.RunFunction("Directory.Employees.New"), frmEmployee)
        ClientSession.OnUI(Sub()
                               ' The window is pointed at employee 1 by ID before the driver box
                               ' is checked and the driver details link is used.
                               e.EmployeeID = 1
                               e.chkIsDriver.Checked = True
                           End Sub)
        Dim d As frmDriver = ClientSession.Opened(Of frmDriver)(Sub() Click(e.lnkEditDriverDetails))
        ClientSession.OnUI(Sub()
                               d.txtDriverNumber.Text = "D-7"
                               d.txtDriversLicense.Text = "IL-H123"
                               d.cboPayType.Text = "Mile"
                               d.tfdecPayRate1.Value = 0.55D
                               d.chkActive.Checked = True
                           End Sub)
        Run("File.Save")
        Assert.Empty(ClientSession.Messages)
        ClientSession.OnUI(Sub() d.Close())

        ' A second window for the same employee must show the driver box checked, so saving the
        ' driver details recorded it.
        e = CType(ClientSession.RunFunction("Directory.Employees.New"), frmEmployee)
        ClientSession.OnUI(Sub()
                               e.EmployeeID = 1
                               Assert.True(e.chkIsDriver.Checked)
                           End Sub)
        d = ClientSession.Opened(Of frmDriver)(Sub() Click(e.lnkEditDriverDetails))
        ClientSession.OnUI(Sub()
                               ' The driver name was never typed; it must come from the employee
                               ' record.
                               Assert.Equal("Sam Hauler", d.txtDriverName.Text)
                               Assert.Equal("D-7", d.txtDriverNumber.Text)
                               Assert.Equal("IL-H123", d.txtDriversLicense.Text)
                               Assert.Equal("Mile", d.cboPayType.Text)
                               Assert.Equal(0.55D, d.tfdecPayRate1.Value)
                           End Sub)
        ' The driver search (a fleet unit's Default Driver) finds it by its employee's name and shows
        ' that name; by its number not with Physical Expired, as its physical has no expiration.
        Dim strFound As New List(Of String)
        ' The handler runs two searches: by partial last name with no physical filter, then by
        ' number with Physical Expired checked. Each run's rows are joined into one entry.
        ClientSession.OnDialog = Function(f)
                                     Dim s As frmDriverSearch = TryCast(f, frmDriverSearch)
                                     If s Is Nothing Then Return False
                                     For Each bExpired As Boolean In {False, True}
                                         s.txtLastName.Text = If(bExpired, "", "Haul")
                                         s.txtDriverNumber.Text = If(bExpired, "D-7", "")
                                         s.chkPhysicalExpired.Checked = bExpired
                                         ' Search is called directly instead of clicking Find, so
                                         ' the entry is added right after each run.
                                         s.Search()
                                         strFound.Add(String.Join(";", s.tflvwDrivers.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(2).Text & "|" & i.SubItems(3).Text)))
                                     Next
                                     ' Cancel closes the search without choosing a driver, so the
                                     ' unit window is only changed by what the test did.
                                     Click(s.lnkCancel)
                                     Return True
                                 End Function
        Dim u As frmEquipment = CType(ClientSession.RunFunction("Directory.Fleet.New"), frmEquipment)
        Click(u.lnkDefaultDriver)
        ' The first run finds the driver row (number, last name, first name); the second finds
        ' nothing, giving an empty entry.
        Assert.Equal({"D-7|Hauler|Sam", ""}, strFound)
        ' The Yes answer is for the new unit's abandon prompt. The single expected message shows
        ' that closing the driver window asked nothing.
        ClientSession.Answers.Enqueue(DialogResult.Yes)
        ClientSession.OnUI(Sub()
                               u.Close()
                               d.Close()
                           End Sub)
        Assert.Equal({"Abandon changes?"}, ClientSession.Messages)
    End Sub

    <Fact>
    Public Sub ASalesRepSavedForAnEmployeeStaysOpenAsSaved()
        ' A sales rep is opened from employee 1 and saved with comments. A nonzero SalesRepID
        ' afterwards shows that the save created a record and handed its ID back to the window.
        Dim e As frmEmployee = CType(ClientSession.RunFunction("Directory.Employees.New"), frmEmployee)
        ClientSession.OnUI(Sub() e.EmployeeID = 1)
        Dim r As frmSalesRep = ClientSession.Opened(Of frmSalesRep)(Sub() Click(e.lnkEditSalesRepDetails))
        ClientSession.OnUI(Sub() r.txtComments.Text = "Midwest accounts")
        Run("File.Save")
        Dim intID As Integer = ClientSession.OnUI(Function() r.SalesRepID)
        ClientSession.OnUI(Sub() r.Close())

        Assert.Empty(ClientSession.Messages)
        Assert.NotEqual(0, intID)
    End Sub

End Class
