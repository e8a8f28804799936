' Edits a single rate profile held as a DataSet from the remote IRateProfiles service. On load the
' RateProfiles row is copied into the controls, and before saving the controls are copied back
' into that row and the whole dataset is sent with the IDs of removed customers. Existing profiles
' load through the RateProfileID setter and new ones through NewRateProfile; both end in
' SetRateProfileDataSet, which raises Populating so change handlers stay quiet and finishes with
' UpdateUI and OnResize. Dialogs opened from the links receive this form as ReturnForm, and the
' public ContactID, RateProfileID, SetAddress and CustomerPricingModified members are how values
' can be handed back, routed by mstrContactType and mstrRateProfileSearchType. After a save, the
' linked pricing profile rows are reconciled by separate service calls and the form reloads itself
' from the returned ID, while Option Compare Text makes the string comparisons here ignore case.
Option Compare Text

Imports System.Collections.Generic
Imports BridaLin
Imports BridaLin.clsTFEnums
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Imports PRILAVEX.basMain
Imports PRILAVEX.basStringUtils
Imports PRILAVEX.basErrorHandler
Imports PRILAVEX.basFormUtilities
Imports PRILAVEX.basControlUtilities
Imports PRILAVEX.basFileUtilities
Imports PRILAVEX.basDataUtilities
Imports PRILAVEX.ctlTFListView
Imports PRILAVEX.ctlTFDate
Imports PRILAVEX.ctlTFDecimal

Public Class frmRateProfile

    Inherits frmTFBase

    ''' <summary>
    ''' Records which contact the open contact search is picking: "Agent" is set by the agent code
    ''' link and "BillTo" when adding a customer. The ContactID setter routes the returned ID by
    ''' this value, so it must be set before the search dialog is shown.
    ''' </summary>
    Private mstrContactType As String
    ''' <summary>
    ''' Set when the user types in the agent code box outside population and cleared on enter and
    ''' leave, so txtAgentCode_Leave looks a contact up only after a real edit and not after text
    ''' was filled in by code.
    ''' </summary>
    Private mbAgentCodeModified As Boolean
    ''' <summary>
    ''' Receives the contact picked when adding a customer. The add handler sets it to 0 before the
    ''' search dialog and treats a 0 afterwards as nothing chosen. In the edit path it holds the
    ''' selected row's BillToContactID, and both paths use it to dequeue a pending deletion.
    ''' </summary>
    Private mintBillToContactID As Integer
    ''' <summary>
    ''' BillToContactID values of customers removed from the list since the last load.
    ''' SaveRateProfile sends them as aryDeleteCustomers, re-adding a customer takes its ID back
    ''' out, and loading or closing the form empties it so deletions never carry over to another
    ''' profile.
    ''' </summary>
    Private mcolDeleteCustomers As New Collection
    ''' <summary>
    ''' The dataset from GetRateProfile or built by NewRateProfile. Its RateProfiles,
    ''' RateProfileCustomers, RateProfileCustomerPricing and RateProfileCarrierPricing tables are
    ''' read here, and the whole set is passed back to the service on save.
    ''' </summary>
    Private mobjDSRateProfile As DataSet
    ''' <summary>
    ''' Row 0 of the RateProfiles table; the controls load from it and save into it, and a
    ''' RateProfileID of 0 in it marks a profile not yet saved, which blocks the detail, copy,
    ''' pricing and restriction links.
    ''' </summary>
    Private mobjDRProfile As DataRow
    ''' <summary>
    ''' Makes OnActivated move focus to the agent code only on the first activation, not each time
    ''' the window is reactivated.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Key of the RateProfileCustomerPricing link row kept from the last load, filled only for
    ''' Carrier profiles; 0 means no link. SaveRateProfile passes it to update that link or deletes
    ''' the row when the link is cleared or the type changes.
    ''' </summary>
    Private mintRateProfileCustomerPricingID As Integer
    ''' <summary>
    ''' Key of the RateProfileCarrierPricing link row kept from the last load, filled only for
    ''' non-Carrier profiles; 0 means no link, and SaveRateProfile updates or deletes it the same
    ''' way.
    ''' </summary>
    Private mintRateProfileCarrierPricingID As Integer
    ''' <summary>
    ''' RateProfileID of the linked pricing profile shown in txtSpecificPricingProfile; 0 means
    ''' none. On save a nonzero value creates or updates the link row for the current type, while 0
    ''' deletes the link loaded earlier.
    ''' </summary>
    Private mintSpecificPricingProfileID As Integer
    Private mbCustomerPricingModified As Boolean
    ''' <summary>
    ''' The customer row being added or edited while lnkAddEditCustomer_LinkClicked runs. That
    ''' handler resets it to Nothing when it ends, which is why SetAddress refuses to run without
    ''' it.
    ''' </summary>
    Private mobjDRRateProfileCustomer As DataRow
    ''' <summary>
    ''' This is nonempty only while the profile search is open, until the search closes or the
    ''' next RateProfileID set clears it.
    ''' </summary>
    Private mstrRateProfileSearchType As String = ""

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it fills the designer-created combos and list
        ' view, and its final UpdateUI reads controls that must already exist.
        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Rate Profile"
        End Get
    End Property

    ''' <summary>
    ''' Cleared by lnkCustomerPricing_LinkClicked before the customer pricing dialog opens and
    ''' checked after it closes; a True value then makes the form reload its profile so the change
    ''' is reflected.
    ''' </summary>
    Public Property CustomerPricingModified() As Boolean
        Get
            Return mbCustomerPricingModified
        End Get
        Set(ByVal Value As Boolean)
            mbCustomerPricingModified = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only target for a picked contact. It marks the form modified, then routes the ID by
    ''' mstrContactType: Agent goes through AgentContactID, which fetches and shows the contact and
    ''' its services, while BillTo only stores it in mintBillToContactID for the add-customer
    ''' handler. Any other value stores nothing but still marks the form modified.
    ''' </summary>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)

            Modify()

            If mstrContactType = "Agent" Then
                AgentContactID = Value
            ElseIf mstrContactType = "BillTo" Then
                mintBillToContactID = Value
            End If

            UpdateUI()

        End Set
    End Property

    ''' <summary>
    ''' Reads the key from the loaded row, or 0 before any load. Setting it has two modes chosen by
    ''' mstrRateProfileSearchType: during the pricing-profile search it only records the picked
    ''' profile as the linked pricing profile, otherwise it loads that profile into this form.
    ''' Errors are shown, not raised, so callers such as lnkCopyRateProfile_LinkClicked read the
    ''' property back to learn whether the load worked.
    ''' </summary>
    Public Property RateProfileID() As Integer
        Get
            If mobjDRProfile Is Nothing Then Return 0
            Return mobjDRProfile("RateProfileID")
        End Get
        Set(ByVal Value As Integer)
            Try
                Dim objDS As DataSet

                ' Search mode: the value is another profile to link, not this form's own profile.
                ' Its record is fetched only to display its description, the loaded profile stays
                ' in place, and the form is marked modified so the link is written on the next
                ' save.
                If mstrRateProfileSearchType = "Customer" Or mstrRateProfileSearchType = "Carrier" Then
                    objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Value, False)
                    ' A missing record aborts here, before the link ID or the displayed
                    ' description changes.
                    If objDS.Tables("RateProfiles").Rows.Count = 0 Then Throw New Exception("Rate profile record not found.")
                    mintSpecificPricingProfileID = Value
                    txtSpecificPricingProfile.Text = objDS.Tables(0).Rows(0)("RateProfileDescription")
                    Modify()
                Else

                    ' Duplicate-open check, skipped for 0 and for the ID this form already shows,
                    ' so reloads after save, cancel or pricing edits pass straight through. If
                    ' another open frmRateProfile already holds Value, this form disposes itself
                    ' before the error message is shown.
                    If Value <> 0 And Value <> RateProfileID Then
                        For Each objFrm As Form In basFormUtilities.Forms
                            If objFrm.Name = "frmRateProfile" Then
                                If CType(objFrm, frmRateProfile).RateProfileID = Value Then
                                    Me.Dispose()
                                    Throw New Exception("This rate profile is already open.")
                                End If
                            End If
                        Next
                    End If

                    objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Value, True)
                    If objDS.Tables("RateProfiles").Rows.Count = 0 Then Throw New Exception("Rate profile record not found.")
                    ' AddNew and Modified are reset before loading because SetRateProfileDataSet
                    ' ends in UpdateUI, which enables Save and Undo from Modified.
                    AddNew = False
                    Modified = False
                    SetRateProfileDataSet(objDS)
                End If

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                ' Runs on success and failure alike, so any one assignment ends search mode;
                ' lnkSpecificPricingProfile_LinkClicked clears it again after the dialog in case
                ' no profile was picked.
                mstrRateProfileSearchType = ""
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Fills the controls from the dataset's RateProfiles row and child tables. Populating stays
    ''' True throughout so change handlers don't flag user edits, and the Finally block turns it
    ''' off, refreshes enabled states and redoes the layout even when loading fails. Callers set
    ''' AddNew and Modified before calling, since this method leaves them as they are.
    ''' </summary>
    Public Sub SetRateProfileDataSet(ByVal objDS As DataSet)
        Dim objCombo As ComboItem

        Try

            Dim intIndex As Integer
            Dim objValue As Object
            Populating = True

            mobjDSRateProfile = objDS

            If mobjDSRateProfile.Tables("RateProfiles").Rows.Count = 0 Then Throw New Exception("Rate profile record not found.")
            mobjDRProfile = mobjDSRateProfile.Tables("RateProfiles").Rows(0)

            Cursor.Current = Cursors.WaitCursor

            ' Empties the pending-delete list: the loop bound is taken once, and removing item 1
            ' on each pass clears every entry, e.g. 3 entries take 3 removals. Deletions queued
            ' against an earlier load must not be sent with this one.
            For intIndex = 1 To mcolDeleteCustomers.Count
                mcolDeleteCustomers.Remove(1)
            Next

            With mobjDRProfile

                ' Any type other than Customer, Client or Benchmark, including an empty one, is
                ' shown as Carrier, and the Carrier branch always unchecks IsGlobal whatever the
                ' row holds.
                If Nz(.Item("RateProfileType")) = "Customer" Then
                    optCustomer.Checked = True
                    chkIsGlobal.Checked = Nz(.Item("IsGlobal"), False)

                ElseIf Nz(.Item("RateProfileType")) = "Client" Then
                    optClient.Checked = True
                    chkIsGlobal.Checked = Nz(.Item("IsGlobal"), False)

                ElseIf Nz(.Item("RateProfileType")) = "Benchmark" Then
                    optBenchmark.Checked = True
                    chkIsGlobal.Checked = Nz(.Item("IsGlobal"), False)

                Else
                    optCarrier.Checked = True
                    chkIsGlobal.Checked = False
                End If

                ' Set before the service combo is matched: the AgentContactID setter refills
                ' cboContactService with this contact's services, and only after that can the
                ' stored AgentContactServiceID be found among the items.
                AgentContactID = Nz(.Item("AgentContactID"), 0)

                ' If no item's ID matches, the combo keeps whatever selection it already had.
                For Each objCombo In cboContactService.Items
                    If objCombo.ID = Nz(.Item("AgentContactServiceID"), 0) Then
                        cboContactService.SelectedItem = objCombo
                        Exit For
                    End If
                Next

                txtRateProfileDescription.Text = Nz(.Item("RateProfileDescription"))
                datValidFromDate.IntValue = Nz(.Item("ValidFromDateInt"), Nothing)
                datValidToDate.IntValue = Nz(.Item("ValidToDateInt"), Nothing)
                If Nz(.Item("IsDirect"), False) Then optDirect.Checked = True Else optIndirect.Checked = True
                For Each objCombo In cboCustomerPricingMethod.Items
                    If objCombo.ID = Nz(.Item("CustomerPricingMethodID"), 0) Then
                        cboCustomerPricingMethod.SelectedItem = objCombo
                        Exit For
                    End If
                Next
                ' The six percentage-style methods store their factor as a fraction and show it as
                ' a percent, so 0.15 in the row appears as 15; SaveRateProfile divides by 100 for
                ' the same six methods. Any other method shows the stored factor unchanged.
                objValue = Nz(.Item("CustomerPricingMethodID"), 0)
                If objValue = CustomerPricingMethodID.CostPlusFlatFactor OrElse objValue = CustomerPricingMethodID.PercentOfCurrentCustomerTotal OrElse objValue = CustomerPricingMethodID.PercentOfCurrentGrossMargin OrElse objValue = CustomerPricingMethodID.MarkUpNetFreightByPercentage OrElse objValue = CustomerPricingMethodID.PercentOfDiscountedPublishedTotal OrElse objValue = CustomerPricingMethodID.PercentOfGrossWhenCostPlus Then
                    tfdecCustomerPricingMethodFactor.Value = 100.0 * Nz(.Item("CustomerPricingMethodFactor"), 0)
                Else
                    tfdecCustomerPricingMethodFactor.Value = Nz(.Item("CustomerPricingMethodFactor"), 0)
                End If
                tfdecMinimumMarkup.Value = Nz(.Item("MinimumMarkup"), 0)
                tfdecMaximumMarkup.Value = Nz(.Item("MaximumMarkup"), 0)
                tfdecMinimumCharge.Value = Nz(.Item("MinimumCharge"), 0)
                chkIsBlanketPricing.Checked = Nz(.Item("IsBlanketPricing"), False)
                chkHasFAKs.Checked = Nz(.Item("HasFAKs"), False)
                ' A DBNull in this column converts to an empty string here.
                txtTermsAndConditions.Text = .Item("TermsAndConditions").ToString

                For Each objCombo In cboMinimumShipmentCustomerPricingMethod.Items
                    If objCombo.ID = Nz(.Item("MinimumShipmentCustomerPricingMethodID"), 0) Then
                        cboMinimumShipmentCustomerPricingMethod.SelectedItem = objCombo
                        Exit For
                    End If
                Next

                ' Same percent scaling for the minimum-shipment pricing method, e.g. a stored 0.2
                ' shows as 20.
                objValue = Nz(.Item("MinimumShipmentCustomerPricingMethodID"), 0)
                If objValue = CustomerPricingMethodID.CostPlusFlatFactor OrElse objValue = CustomerPricingMethodID.PercentOfCurrentCustomerTotal OrElse objValue = CustomerPricingMethodID.PercentOfCurrentGrossMargin OrElse objValue = CustomerPricingMethodID.MarkUpNetFreightByPercentage OrElse objValue = CustomerPricingMethodID.PercentOfDiscountedPublishedTotal OrElse objValue = CustomerPricingMethodID.PercentOfGrossWhenCostPlus Then
                    tfdecMinimumShipmentCustomerPricingMethodFactor.Value = 100.0 * Nz(.Item("MinimumShipmentCustomerPricingMethodFactor"), 0)
                Else
                    tfdecMinimumShipmentCustomerPricingMethodFactor.Value = Nz(.Item("MinimumShipmentCustomerPricingMethodFactor"), 0)
                End If
                tfdecMinimumShipmentFreightChargeLimit.Value = Nz(.Item("MinimumShipmentFreightChargeLimit"), 0)

                For Each objCombo In cboFuelSurchargeAverageType.Items
                    If objCombo.ID = Nz(.Item("FuelSurchargeAverageTypeID"), 0) Then
                        cboFuelSurchargeAverageType.SelectedItem = objCombo
                        Exit For
                    End If
                Next

                ' Headers are rebuilt before binding; the list view binds to the
                ' RateProfileCustomers table itself, with RateProfileCustomerScreenID named as the
                ' key column.
                With tflvwCustomers
                    SetupColumnHeaders()
                    .SetDataTable(mobjDSRateProfile.Tables("RateProfileCustomers"), New String() {"RateProfileCustomerScreenID"})
                End With

                ' Link state is reset before reading, so a profile with no pricing link leaves the
                ' text empty and all three IDs at 0.
                txtSpecificPricingProfile.Text = ""
                mintRateProfileCarrierPricingID = 0
                mintRateProfileCustomerPricingID = 0
                mintSpecificPricingProfileID = 0

                ' A Carrier profile links to a customer pricing profile and other types to a
                ' carrier pricing profile. Only the first row of the matching table is kept; a
                ' warning is shown when more exist, and SaveRateProfile later deletes rows whose
                ' key differs from the kept one.
                If Nz(.Item("RateProfileType")) = "Carrier" Then
                    If mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows.Count > 0 Then
                        mintRateProfileCustomerPricingID = Nz(mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows(0)("RateProfileCustomerPricingID"), 0)
                        txtSpecificPricingProfile.Text = Nz(mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows(0)("PricingRateProfileDescription"), 0)
                        mintSpecificPricingProfileID = mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows(0)("PricingRateProfileID")
                        If mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows.Count > 1 Then
                            MsgBox("This rate profile has more than one customer pricing profile specified.", MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                        End If
                    End If
                Else
                    If mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows.Count > 0 Then
                        mintRateProfileCarrierPricingID = Nz(mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows(0)("RateProfileCarrierPricingID"), 0)
                        txtSpecificPricingProfile.Text = Nz(mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows(0)("PricingRateProfileDescription"), 0)
                        mintSpecificPricingProfileID = mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows(0)("PricingRateProfileID")
                        If mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows.Count > 1 Then
                            MsgBox("This rate profile has more than one carrier pricing profile specified.", MsgBoxStyle.Exclamation, pstrMsgBoxTitle)
                        End If
                    End If
                End If
            End With

            ' Called directly to align the customer label and panel and redo the layout for the
            ' loaded type, because checking an option button that was already checked raises no
            ' CheckedChanged.
            optRateProfileType_CheckedChanged(Nothing, New System.EventArgs)

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            ' Runs even when loading fails, so Populating is never left True and the menu and link
            ' states are recomputed from whatever was loaded.
            Cursor.Current = Cursors.Default
            objDS = Nothing
            objCombo = Nothing
            Populating = False
            UpdateUI()
            OnResize(New System.EventArgs)
        End Try
    End Sub

    ''' <summary>
    ''' Reads and writes the agent on the loaded row, so a row must already be loaded. The setter
    ''' looks the contact up, copies its code and name into the row and text boxes, and reloads
    ''' cboContactService with its services. An unknown ID clears the agent to 0 and empties the
    ''' service list. Populating is saved and restored, so the setter works both inside
    ''' SetRateProfileDataSet and after user edits.
    ''' </summary>
    Public Property AgentContactID() As Integer
        Get
            If mobjDRProfile Is Nothing Then Return 0
            Return Nz(mobjDRProfile("AgentContactID"), 0)
        End Get
        Set(ByVal Value As Integer)
            Dim blnMatchContact As Boolean
            Dim objIContact As IContacts
            Dim dt As DataTable
            Dim dr As DataRow
            Dim blnPopulating As Boolean
            Dim intContactServiceID As Integer
            Dim objSelectedItem As ComboItem
            Try
                blnMatchContact = False

                objIContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
                dt = objIContact.GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value, False).Tables(0)

                ' The caller's Populating value is kept and restored in Finally, so a call from
                ' SetRateProfileDataSet leaves population mode on while a user-driven call ends
                ' with it off.
                blnPopulating = Populating
                Populating = True
                If dt.Rows.Count = 0 Then
                    mobjDRProfile.Item("AgentContactID") = 0
                Else
                    blnMatchContact = True
                    ' Service to select: normally the ContactServiceID on the contact record, but
                    ' when the contact is the one already on the row and a service is selected,
                    ' the current choice wins. E.g. with agent 42 and service 7 selected, setting
                    ' 42 again keeps 7; setting 55 selects 55's ContactServiceID.
                    intContactServiceID = Nz(dt.Rows(0).Item("ContactServiceID"), 0)
                    If CInt(Nz(mobjDRProfile("AgentContactID"), 0)) = CInt(Nz(dt.Rows(0).Item("ContactID"), 0)) Then
                        If cboContactService.SelectedItem IsNot Nothing Then intContactServiceID = CType(cboContactService.SelectedItem, ComboItem).ID
                    End If
                    mobjDRProfile.Item("AgentContactID") = Value
                End If

                ' Read back from the row, so the not-found case, which wrote 0 above, takes the
                ' clearing branch.
                If mobjDRProfile.Item("AgentContactID") = 0 Then
                    txtAgentCode.Text = ""
                    txtAgentName.Text = ""
                    mobjDRProfile.Item("AgentContactCode") = ""
                    mobjDRProfile.Item("AgentContactName") = ""
                    cboContactService.Items.Clear()

                Else
                    txtAgentCode.Text = dt.Rows(0).Item("ContactCode")
                    txtAgentName.Text = Nz(dt.Rows(0).Item("ContactName"))
                    mobjDRProfile.Item("AgentContactCode") = txtAgentCode.Text
                    mobjDRProfile.Item("AgentContactName") = txtAgentName.Text

                End If

                ' Services load only for a contact that was found. After the list is cleared, the
                ' remembered service is reselected only if its ID is in the new list; otherwise
                ' nothing is selected and saving asks for a service.
                If blnMatchContact = True Then
                    dt = objIContact.GetContactServices(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(mobjDRProfile("AgentContactID"), 0)).Tables(0)
                    With cboContactService
                        .Items.Clear()
                        For Each dr In dt.Rows
                            .Items.Add(New ComboItem(dr("ServiceDescription"), dr("ContactServiceID")))
                        Next
                        ' An agent with no services gets a warning but is still kept;
                        ' SaveRateProfile then stops on the missing service.
                        If .Items.Count = 0 Then
                            MsgBox("Warning! The specified carrier does not have any services.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        End If
                        .DropDownWidth = 200
                        For Each objSelectedItem In .Items
                            If objSelectedItem.ID = intContactServiceID Then
                                .SelectedItem = objSelectedItem
                                Exit For
                            End If
                        Next
                    End With
                End If

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                Populating = blnPopulating
                If (dt IsNot Nothing) Then dt.Dispose()
                dr = Nothing
                objSelectedItem = Nothing
                objIContact = Nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the bill-to address columns of the customer row currently being added or edited.
    ''' That row exists only while lnkAddEditCustomer_LinkClicked is running its customer dialog; at
    ''' any other time this shows an error instead. Only name, street, city, state, zip and country
    ''' are written.
    ''' </summary>
    Public Sub SetAddress(ByVal strName As String, _
    ByVal strStreet As String, _
    ByVal strCity As String, _
    ByVal strState As String, _
    ByVal strZip As String, _
    ByVal strCountry As String, _
    ByVal strFormattedAddress As String)
        Try
            If mobjDRRateProfileCustomer Is Nothing Then Throw New Exception("No customer row to edit.")
            With mobjDRRateProfileCustomer
                .Item("BillToName") = strName
                .Item("BillToStreet") = strStreet
                .Item("BillToCity") = strCity
                .Item("BillToState") = strState
                .Item("BillToZip") = strZip
                .Item("BillToCountry") = strCountry
            End With
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the customer label and panel aligned with the top of the list and reruns OnResize,
    ''' whose height layout differs between Customer, Benchmark or Client and Carrier.
    ''' SetRateProfileDataSet also calls it with a Nothing sender.
    ''' </summary>
    Private Sub optRateProfileType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCarrier.CheckedChanged, _
optCustomer.CheckedChanged, _
optBenchmark.CheckedChanged, optClient.CheckedChanged
        lblCustomers.Top = tflvwCustomers.Top
        panCustomers.Top = tflvwCustomers.Top
        OnResize(e)
    End Sub

    ''' <summary>
    ''' Flags a user edit of the agent code; text set while Populating is True doesn't count.
    ''' </summary>
    Protected Sub txtAgentCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.TextChanged
        If Not Populating Then mbAgentCodeModified = True
    End Sub

    ''' <summary>
    ''' Starts a blank profile. The dataset returned for ID -1 supplies the tables, and a new
    ''' RateProfiles row is added with defaults: no agent or service, Carrier type, direct, valid
    ''' from today, carrier-rate pricing with factor 0. Modify and AddNew come first so the final
    ''' UpdateUI enables Save. Returns False if any step fails.
    ''' </summary>
    Public Function NewRateProfile() As Boolean
        Dim objDS As DataSet
        Dim objDR As DataRow
        Try

            Modify()
            AddNew = True
            UpdateUI()
            txtAgentCode.Focus()

            objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1, True)
            objDR = objDS.Tables("RateProfiles").NewRow
            objDR.Item("RateProfileID") = 0
            objDR.Item("AgentContactID") = 0
            objDR.Item("AgentContactServiceID") = 0
            objDR.Item("ValidFromDateInt") = ConvertDateToInteger(Today)
            objDR.Item("RateProfileType") = "Carrier"
            objDR.Item("IsDirect") = True
            objDR.Item("CustomerPricingMethodID") = CustomerPricingMethodID.UseCarrierRate
            objDR.Item("CustomerPricingMethodFactor") = 0
            objDS.Tables("RateProfiles").Rows.Add(objDR)
            SetRateProfileDataSet(objDS)

            Return True

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
            Return False

        Finally
            objDR = Nothing
            objDS = Nothing
            UpdateUI()
        End Try
    End Function

    ''' <summary>
    ''' Validates, copies the controls into the profile row, sends the dataset and removed customers
    ''' to the service, then reconciles the linked pricing profile and reloads from the returned ID.
    ''' Any failure, including a validation message, is shown, and the form stays open with its
    ''' edits.
    ''' </summary>
    Public Sub SaveRateProfile()
        Dim objIRateProfiles As IRateProfiles
        Try

            Dim intRateProfileID As Integer
            Dim intIndex As Integer
            Dim aryDeleteCustomers() As Integer
            Dim objDR As DataRow

            ' Checks run in this order and the first failure stops the save with its message; the
            ' carrier and service checks apply to every profile type.
            If Nz(mobjDRProfile("AgentContactID"), 0) = 0 Then Throw New Exception("Please specify a carrier.")
            If cboContactService.SelectedItem Is Nothing Then Throw New Exception("Please select a service.")
            If Trim(txtRateProfileDescription.Text) = "" Then Throw New Exception("Please enter a descriptive name for this rate profile.")
            ' Both dates are required; Or evaluates both sides, and either missing date stops the
            ' save.
            If datValidFromDate.Value = Nothing Or datValidToDate.Value = Nothing Then Throw New Exception("Please enter a valid date range for this rate profile.")
            ' The pricing method is required only for Customer, Benchmark and Client profiles
            ' priced indirectly.
            If (optCustomer.Checked Or optBenchmark.Checked Or optClient.Checked) And optIndirect.Checked And cboCustomerPricingMethod.SelectedItem Is Nothing Then Throw New Exception("Please specify the default method for calculating customer pricing from a carrier rate.")

            Cursor.Current = Cursors.WaitCursor

            ' Copies the pending deletions into a zero-based array: with none queued, ReDim to -1
            ' gives an empty array, and 2 queued IDs fill positions 0 and 1.
            ReDim aryDeleteCustomers(mcolDeleteCustomers.Count - 1)
            For intIndex = 1 To mcolDeleteCustomers.Count
                aryDeleteCustomers(intIndex - 1) = mcolDeleteCustomers(intIndex)
            Next

            With mobjDRProfile

                ' Type and IsGlobal come from the option buttons; a Carrier profile is stored as
                ' non-global whatever the checkbox shows.
                If optCustomer.Checked = True Then
                    .Item("RateProfileType") = "Customer"
                    .Item("IsGlobal") = chkIsGlobal.Checked
                ElseIf optBenchmark.Checked Then
                    .Item("RateProfileType") = "Benchmark"
                    .Item("IsGlobal") = chkIsGlobal.Checked
                ElseIf optClient.Checked Then
                    .Item("RateProfileType") = "Client"
                    .Item("IsGlobal") = chkIsGlobal.Checked
                Else
                    .Item("RateProfileType") = "Carrier"
                    .Item("IsGlobal") = False
                End If

                .Item("AgentContactServiceID") = CType(cboContactService.SelectedItem, ComboItem).ID
                .Item("ValidFromDateInt") = datValidFromDate.IntValue
                .Item("ValidToDateInt") = datValidToDate.IntValue
                .Item("RateProfileDescription") = Trim(txtRateProfileDescription.Text)
                .Item("TermsAndConditions") = Trim(txtTermsAndConditions.Text)

                ' The pricing fields depend on type and on direct or indirect. Only an indirect
                ' Customer, Benchmark or Client profile keeps a chosen method and factors. The
                ' direct case keeps just the markup limits, and Carrier profiles store zeros with
                ' carrier-rate pricing.
                If optCustomer.Checked Or optBenchmark.Checked Or optClient.Checked Then
                    .Item("IsDirect") = Not optIndirect.Checked
                    If optIndirect.Checked Then
                        .Item("CustomerPricingMethodID") = CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID
                        .Item("MinimumMarkup") = tfdecMinimumMarkup.Value
                        .Item("MaximumMarkup") = tfdecMaximumMarkup.Value
                        .Item("MinimumCharge") = tfdecMinimumCharge.Value
                        ' Percent methods divide the entered factor by 100, e.g. 15 stores 0.15,
                        ' matching the x100 on load. FlatFactor keeps the factor as entered and
                        ' drops the markup limits, UseCarrierRate zeroes factor and limits, and
                        ' any other method keeps the limits but stores factor 0.
                        Select Case CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID
                            Case CustomerPricingMethodID.CostPlusFlatFactor, _
                            CustomerPricingMethodID.PercentOfCurrentCustomerTotal, _
                            CustomerPricingMethodID.MarkUpNetFreightByPercentage, _
                            CustomerPricingMethodID.PercentOfDiscountedPublishedTotal, _
                            CustomerPricingMethodID.PercentOfCurrentGrossMargin, _
                            CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                                .Item("CustomerPricingMethodFactor") = CDbl(tfdecCustomerPricingMethodFactor.Value) / 100
                            Case CustomerPricingMethodID.FlatFactor
                                .Item("MinimumMarkup") = 0
                                .Item("MaximumMarkup") = 0
                                .Item("CustomerPricingMethodFactor") = tfdecCustomerPricingMethodFactor.Value
                            Case CustomerPricingMethodID.UseCarrierRate
                                .Item("MinimumMarkup") = 0
                                .Item("MaximumMarkup") = 0
                                .Item("CustomerPricingMethodFactor") = 0
                            Case Else
                                .Item("CustomerPricingMethodFactor") = 0
                        End Select

                        ' With no minimum-shipment method chosen, 0 is stored for the method, its
                        ' factor and the freight charge limit.
                        If cboMinimumShipmentCustomerPricingMethod.SelectedItem Is Nothing Then
                            .Item("MinimumShipmentCustomerPricingMethodID") = 0
                            .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                            .Item("MinimumShipmentFreightChargeLimit") = 0
                        Else
                            .Item("MinimumShipmentCustomerPricingMethodID") = CType(cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).ID
                            Select Case CType(cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).ID
                                Case CustomerPricingMethodID.CostPlusFlatFactor, _
                                CustomerPricingMethodID.PercentOfCurrentCustomerTotal, _
                                CustomerPricingMethodID.MarkUpNetFreightByPercentage, _
                                CustomerPricingMethodID.PercentOfDiscountedPublishedTotal, _
                                CustomerPricingMethodID.PercentOfCurrentGrossMargin, _
                                CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                                    .Item("MinimumShipmentCustomerPricingMethodFactor") = CDbl(tfdecMinimumShipmentCustomerPricingMethodFactor.Value) / 100
                                Case CustomerPricingMethodID.FlatFactor
                                    .Item("MinimumShipmentCustomerPricingMethodFactor") = tfdecMinimumShipmentCustomerPricingMethodFactor.Value
                                Case CustomerPricingMethodID.UseCarrierRate
                                    .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                                Case Else
                                    .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                            End Select

                            .Item("MinimumShipmentFreightChargeLimit") = tfdecMinimumShipmentFreightChargeLimit.Value
                        End If

                    Else
                        .Item("CustomerPricingMethodID") = CustomerPricingMethodID.UseCarrierRate 'might seem weird, but in this case, the customer pricing method is identical with the carrier pricing method
                        .Item("CustomerPricingMethodFactor") = 0
                        .Item("MinimumMarkup") = tfdecMinimumMarkup.Value
                        .Item("MaximumMarkup") = tfdecMaximumMarkup.Value
                        .Item("MinimumCharge") = 0
                        .Item("MinimumShipmentCustomerPricingMethodID") = CustomerPricingMethodID.UseCarrierRate
                        .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                        .Item("MinimumShipmentFreightChargeLimit") = 0

                    End If
                Else
                    .Item("IsDirect") = True
                    .Item("CustomerPricingMethodID") = CustomerPricingMethodID.UseCarrierRate 'might seem weird, but in this case, the customer pricing method is identical with the carrier pricing method
                    .Item("CustomerPricingMethodFactor") = 0
                    .Item("MinimumMarkup") = 0
                    .Item("MaximumMarkup") = 0
                    .Item("MinimumCharge") = 0
                    .Item("MinimumShipmentCustomerPricingMethodID") = CustomerPricingMethodID.UseCarrierRate 'might seem weird, but in this case, the min shipment customer pricing method is identical with the carrier pricing method
                    .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                    .Item("MinimumShipmentFreightChargeLimit") = 0

                End If
                ' No selection stores 0, the same ID as the None entry InitializeForm puts first
                ' in this combo.
                If cboFuelSurchargeAverageType.SelectedItem Is Nothing Then
                    .Item("FuelSurchargeAverageTypeID") = 0
                Else
                    .Item("FuelSurchargeAverageTypeID") = CType(cboFuelSurchargeAverageType.SelectedItem, ComboItem).ID
                End If
                .Item("IsBlanketPricing") = chkIsBlanketPricing.Checked
                .Item("HasFAKs") = chkHasFAKs.Checked

            End With

            ' AcceptChanges commits the pending row edits in the dataset before it is sent;
            ' removed customers travel separately in aryDeleteCustomers.
            mobjDSRateProfile.AcceptChanges()
            objIRateProfiles = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles)
            ' The returned ID is used below to link pricing and to reload, so a new profile gets
            ' its server-assigned key.
            intRateProfileID = objIRateProfiles.SaveRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDSRateProfile, aryDeleteCustomers, pobjUser.UserName)

            ' Customer pricing links belong only to Carrier profiles. For a Carrier profile, extra
            ' loaded rows are deleted, then the chosen profile is saved against the kept link key
            ' (0 when none was loaded), or the kept link is deleted if the choice was cleared. For
            ' other types the kept link, present if the profile was loaded as Carrier and then
            ' switched, is deleted.
            If optCarrier.Checked Then
                For Each objDR In mobjDSRateProfile.Tables("RateProfileCustomerPricing").Rows
                    If Nz(objDR("RateProfileCustomerPricingID"), 0) <> 0 AndAlso Nz(objDR("RateProfileCustomerPricingID"), 0) <> mintRateProfileCustomerPricingID Then
                        objIRateProfiles.DeleteRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(objDR("RateProfileCustomerPricingID"), 0), pobjUser.UserName)
                    End If
                Next
                If mintSpecificPricingProfileID <> 0 Then
                    objIRateProfiles.SaveRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCustomerPricingID, intRateProfileID, mintSpecificPricingProfileID, 0, 0, 0, 0, 0, 0, 0, 0, pobjUser.UserName)
                Else
                    If mintRateProfileCustomerPricingID <> 0 Then
                        objIRateProfiles.DeleteRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCustomerPricingID, pobjUser.UserName)
                    End If
                End If
            Else
                If mintRateProfileCustomerPricingID <> 0 Then
                    objIRateProfiles.DeleteRateProfileCustomerPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCustomerPricingID, pobjUser.UserName)
                End If
            End If

            ' Carrier pricing links are handled the same way in reverse: they belong only to
            ' non-Carrier profiles, so switching a loaded Customer profile to Carrier deletes its
            ' old carrier link.
            If optCarrier.Checked Then
                If mintRateProfileCarrierPricingID <> 0 Then
                    objIRateProfiles.DeleteRateProfileCarrierPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCarrierPricingID, pobjUser.UserName)
                End If
            Else
                For Each objDR In mobjDSRateProfile.Tables("RateProfileCarrierPricing").Rows
                    If Nz(objDR("RateProfileCarrierPricingID"), 0) <> 0 AndAlso Nz(objDR("RateProfileCarrierPricingID"), 0) <> mintRateProfileCarrierPricingID Then
                        objIRateProfiles.DeleteRateProfileCarrierPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Nz(objDR("RateProfileCarrierPricingID"), 0), pobjUser.UserName)
                    End If
                Next
                If mintSpecificPricingProfileID <> 0 Then
                    objIRateProfiles.SaveRateProfileCarrierPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCarrierPricingID, intRateProfileID, mintSpecificPricingProfileID, pobjUser.UserName)
                Else
                    If mintRateProfileCarrierPricingID <> 0 Then
                        objIRateProfiles.DeleteRateProfileCarrierPricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintRateProfileCarrierPricingID, pobjUser.UserName)
                    End If
                End If
            End If


            ' Reloads from the server, which clears AddNew and Modified, reloads the link keys and
            ' customers, and empties mcolDeleteCustomers.
            Me.RateProfileID = intRateProfileID


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            objIRateProfiles = Nothing

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes on the server and disposes the form only when the
    ''' service returns True. UpdateUI runs only after an exception.
    ''' </summary>
    Public Sub DeleteRateProfile()
        Dim blnFatalError As Boolean
        Try
            blnFatalError = False
            If MsgBox("Are you sure you want to delete this rate profile?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).DeleteRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mobjDRProfile("RateProfileID"), pobjUser.UserName) Then
                Me.Dispose()
            End If

        Catch ex As Exception
            blnFatalError = True
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            If blnFatalError Then UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' An unsaved new profile (key 0) is simply closed; a saved one is reloaded from the server,
    ''' discarding edits, with Modified cleared first. A row must be loaded.
    ''' </summary>
    Public Sub CancelRateProfile()
        If CInt(mobjDRProfile("RateProfileID")) = 0 Then
            Me.Close()
        Else
            Modified = False
            RateProfileID = mobjDRProfile("RateProfileID")
            UpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes menu functions and control states from the current row and options. It does
    ''' nothing while Populating, which is why loaders call it again once population ends. Save
    ''' requires Modified and not read-only; Delete requires a saved key.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        Try
            If Populating Then Exit Sub
            Dim intRateProfileID As Integer

            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")

            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                .SetApplicationFunction("File.Save", Modified And Not IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Modified)
                .SetApplicationFunction("File.Delete", (Not intRateProfileID = 0) And Not IsReadOnly)
            End With

            lnkCopyRateProfile.Enabled = True
            lnkGetAgentCode.Enabled = True
            ' The customer edit and delete links need exactly one selected row and are off for
            ' global profiles, whose customer list is disabled in the customer-type branch below.
            lnkEditCustomer.Enabled = (tflvwCustomers.SelectedItems.Count = 1) And chkIsGlobal.Checked = False
            lnkDeleteCustomer.Enabled = (tflvwCustomers.SelectedItems.Count = 1) And chkIsGlobal.Checked = False
            lnkAddCustomer.Enabled = chkIsGlobal.Checked = False
            ' Only Customer, Benchmark and Client profiles can be global.
            chkIsGlobal.Visible = optCustomer.Checked Or optBenchmark.Checked Or optClient.Checked

            If optCustomer.Checked Or optBenchmark.Checked Or optClient.Checked Then
                lnkGetAgentCode.Text = "Bill As:"
                lnkSpecificPricingProfile.Text = "Carr. Pricing"
                lblCustomers.Text = "Customers:"
                fraCustomerProfileType.Visible = True

                ' Direct pricing leaves only the markup limits and the details link usable;
                ' indirect pricing enables the method combo, the minimum-shipment fields and the
                ' customer pricing link instead.
                If optDirect.Checked Then
                    cboCustomerPricingMethod.Enabled = False
                    tfdecCustomerPricingMethodFactor.Enabled = False
                    tfdecMinimumMarkup.Enabled = True
                    tfdecMaximumMarkup.Enabled = True
                    tfdecMinimumCharge.Enabled = False
                    cboMinimumShipmentCustomerPricingMethod.Enabled = False
                    tfdecMinimumShipmentCustomerPricingMethodFactor.Enabled = False
                    tfdecMinimumShipmentFreightChargeLimit.Enabled = False
                    lnkCustomerPricing.Enabled = False
                    lnkRateProfileDetails.Enabled = True
                Else
                    cboCustomerPricingMethod.Enabled = True
                    ' With no method chosen, the factor, markup limits and minimum charge stay
                    ' disabled.
                    If cboCustomerPricingMethod.SelectedItem Is Nothing _
                    Then
                        tfdecCustomerPricingMethodFactor.Enabled = False
                        tfdecMinimumMarkup.Enabled = False
                        tfdecMaximumMarkup.Enabled = False
                        tfdecMinimumCharge.Enabled = False

                    Else
                        ' The factor is editable except for UseCarrierRate, AsBilled and
                        ' AsBilledDiscounted; markup limits and minimum charge are disabled for
                        ' UseCarrierRate and FlatFactor, the same two methods for which
                        ' SaveRateProfile zeroes the limits.
                        tfdecCustomerPricingMethodFactor.Enabled = Not CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID = CustomerPricingMethodID.UseCarrierRate And Not CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID = CustomerPricingMethodID.AsBilled And Not CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID = CustomerPricingMethodID.AsBilledDiscounted
                        tfdecMinimumMarkup.Enabled = Not CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID = CustomerPricingMethodID.UseCarrierRate And Not CType(cboCustomerPricingMethod.SelectedItem, ComboItem).ID = CustomerPricingMethodID.FlatFactor
                        tfdecMaximumMarkup.Enabled = tfdecMinimumMarkup.Enabled
                        tfdecMinimumCharge.Enabled = tfdecMinimumMarkup.Enabled
                    End If
                    cboMinimumShipmentCustomerPricingMethod.Enabled = True
                    tfdecMinimumShipmentCustomerPricingMethodFactor.Enabled = True
                    tfdecMinimumShipmentFreightChargeLimit.Enabled = True
                    lnkCustomerPricing.Enabled = True
                    lnkRateProfileDetails.Enabled = False

                End If
                lnkCarrierRestrictions.Text = "Carrier Restrictions"
                lnkCarrierRestrictions.Visible = False
                tflvwCustomers.Enabled = Not chkIsGlobal.Checked
                lnkCustomerRestrictions.Visible = False

            Else
                lnkSpecificPricingProfile.Text = "Cust. Pricing"
                lnkRateProfileDetails.Enabled = True
                lnkCustomerPricing.Enabled = False
                lnkGetAgentCode.Text = "Carrier:"
                lblCustomers.Text = "Bill To:"
                fraCustomerProfileType.Visible = False
                lnkCarrierRestrictions.Text = "Customer Restrictions"
                lnkCarrierRestrictions.Visible = False
                tflvwCustomers.Enabled = True
                ' Carrier profiles show the customer restrictions link, enabled only once the
                ' profile has a saved key.
                lnkCustomerRestrictions.Enabled = Not intRateProfileID = 0
                lnkCustomerRestrictions.Visible = True

            End If

            MyBase.UpdateUI()

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' One-time setup called from the constructor: runs the base initialization, clears the fields
    ''' and fills the lookup combos from ILookups. Populating stays True while the combos fill, and
    ''' Finally clears it and Modified so the empty form starts unmodified even if a lookup fails.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objILookups As ILookups
        Dim dt As DataSet
        Dim dr As DataRow
        Try

            '== Base-class initialization
            ' A call to TFInitializeForm replaces the Form_Load event.
            MyBase.TFInitializeForm()

            With Me
                '== Initialize instance variables.
                Populating = True
                mbActivated = False
                mbAgentCodeModified = False

                '== Clear all textboxes.
                ClearFields(Me)
                mstrRateProfileSearchType = ""

                '== Combobox and other list population.
                objILookups = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups)

                ' Both pricing method combos get the same method list, so a stored
                ' minimum-shipment method ID is matched the same way as the main one.
                dt = objILookups.GetCustomerPricingMethods(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)
                With cboCustomerPricingMethod
                    .Items.Clear()
                    For Each dr In dt.Tables(0).Rows
                        .Items.Add(New ComboItem(Nz(dr("CustomerPricingMethod")), Nz(dr("CustomerPricingMethodID"), 0)))
                    Next
                End With
                With cboMinimumShipmentCustomerPricingMethod
                    .Items.Clear()
                    For Each dr In dt.Tables(0).Rows
                        .Items.Add(New ComboItem(Nz(dr("CustomerPricingMethod")), Nz(dr("CustomerPricingMethodID"), 0)))
                    Next
                End With
                dt = objILookups.GetFuelSurchargeAverageTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)
                With cboFuelSurchargeAverageType
                    .Items.Clear()
                    ' A None item with ID 0 comes first, so a profile whose stored fuel type is 0
                    ' shows None.
                    .Items.Add(New ComboItem("None", 0))
                    For Each dr In dt.Tables(0).Rows
                        .Items.Add(New ComboItem(Nz(dr("FuelSurchargeAverageType")), Nz(dr("FuelSurchargeAverageTypeID"), 0)))
                    Next
                End With

                SetupColumnHeaders()
            End With


        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            objILookups = Nothing
            dr = Nothing
            If (dt IsNot Nothing) Then dt.Dispose()
            Populating = False
            Modified = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list view and defines its seven columns by RateProfileCustomers column names;
    ''' called before every rebind of the customer list.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With Me.tflvwCustomers
            .TFClear()
            .TFAddColumn("ContactCode", "Code", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToName", "Bill To Name", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToStreet", "Street", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToCity", "City", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToState", "State", 60, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToZip", "Zip", 60, HorizontalAlignment.Left, "")
            .TFAddColumn("BillToCountry", "Country", 60, HorizontalAlignment.Left, "")

        End With


    End Sub

    ''' <summary>
    ''' Opens the contact search modally with this form as ReturnForm, after setting mstrContactType
    ''' so the ContactID setter treats the pick as the agent. Customer profiles search BillAs
    ''' contacts, the other types Agent contacts, and the current code text seeds the search.
    ''' </summary>
    Private Sub lnkGetContactCode_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetAgentCode.LinkClicked
        Dim objContactSearch As frmContactSearch
        Try
            objContactSearch = New frmContactSearch
            If sender.name = "lnkGetAgentCode" Then
                mstrContactType = "Agent"
                objContactSearch.ContactType = IIf(optCustomer.Checked, "BillAs", "Agent")
                objContactSearch.ContactCode = txtAgentCode.Text
            End If
            objContactSearch.ReturnForm = Me
            objContactSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objContactSearch IsNot Nothing) Then objContactSearch.Dispose()

            UpdateUI()
        End Try

    End Sub

    Private Sub txtAgentCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Enter
        mbAgentCodeModified = False
    End Sub

    ''' <summary>
    ''' After a typed change, an empty code clears the agent, a known code sets it through
    ''' AgentContactID, and an unknown code warns, restores the stored code and name, and returns
    ''' focus. The flag is cleared in Finally so leaving again doesn't repeat the lookup.
    ''' </summary>
    Private Sub txtAgentCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAgentCode.Leave
        Dim objDT As DataTable

        Try
            If mbAgentCodeModified Then
                If Trim(txtAgentCode.Text) = "" Then
                    AgentContactID = 0
                Else
                    ' Looked up by contact code rather than ID; the first matching row's ContactID
                    ' is applied.
                    objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts) _
                    .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtAgentCode.Text).Tables(0)

                    If objDT.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        txtAgentCode.Text = Nz(mobjDRProfile("AgentContactCode"))
                        txtAgentName.Text = Nz(mobjDRProfile("AgentContactName"))
                        txtAgentCode.Focus()
                    Else
                        AgentContactID = objDT.Rows(0).Item("ContactID")
                    End If

                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            mbAgentCodeModified = False
            If (objDT IsNot Nothing) Then objDT.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pricing and FAK details open in a separate non-modal MDI window, so the profile must be
    ''' saved and unmodified first. The new window is disposed only if an error occurred after it
    ''' was created.
    ''' </summary>
    Private Sub lnkRateProfileDetails_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRateProfileDetails.LinkClicked
        Dim objfrmRateProfileDetails As frmRateProfileDetails
        Dim intRateProfileID As Integer
        Dim blnFatalError As Boolean

        Try
            blnFatalError = False
            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")
            If intRateProfileID = 0 Or Modified Then
                Throw New Exception("Please save your changes before editing pricing & FAK details.")
            Else
                objfrmRateProfileDetails = New frmRateProfileDetails
                objfrmRateProfileDetails.RateProfileID = mobjDRProfile("RateProfileID")
                objfrmRateProfileDetails.MdiParent = pfrmMDIMain
                objfrmRateProfileDetails.Show()
            End If

        Catch ex As Exception
            blnFatalError = True
            basErrorHandler.ShowErrorMsg(ex, False)

        Finally
            If blnFatalError And (objfrmRateProfileDetails IsNot Nothing) Then objfrmRateProfileDetails.Dispose()
            objfrmRateProfileDetails = Nothing
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' Drops queued customer deletions when the form closes, using the same remove-first loop as
    ''' SetRateProfileDataSet.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Dim intIndex As Integer
        For intIndex = 1 To mcolDeleteCustomers.Count
            mcolDeleteCustomers.Remove(1)
        Next
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' Removes the selected customer from the table and the list. Its BillToContactID is queued for
    ''' deletion on save only when nonzero. Afterwards the same position is reselected, or the last
    ''' item if the removed one was last: with 3 items, removing index 2 selects index 1, and
    ''' removing index 0 selects the new index 0.
    ''' </summary>
    Private Sub lnkDeleteCustomer_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteCustomer.LinkClicked
        Try
            Dim intBillToContactID As Integer
            Dim intIndex As Integer
            ' The index is captured before removal so the neighbouring row can be reselected.
            intIndex = tflvwCustomers.SelectedItems(0).Index
            intBillToContactID = tflvwCustomers.SelectedItems(0).Tag

            If MsgBox("Are you sure you want to remove this customer?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            Dim objDR As DataRow
            ' Rows.Find uses the table's primary key, with the item's Tag as the key value.
            objDR = mobjDSRateProfile.Tables("RateProfileCustomers").Rows.Find(intBillToContactID)
            If objDR Is Nothing Then Throw New Exception("Unable to find customer record in datatable.")
            Dim intMaybeDeleteBillToContactID As Integer = Nz(objDR("BillToContactID"), 0)
            If intMaybeDeleteBillToContactID <> 0 Then
                mcolDeleteCustomers.Add(intMaybeDeleteBillToContactID)
            End If
            objDR.Delete()
            ' AcceptChanges removes the deleted row from the table, so later loops over Rows don't
            ' meet it; the server learns of the removal only through mcolDeleteCustomers.
            mobjDSRateProfile.AcceptChanges()
            tflvwCustomers.RemoveRow(tflvwCustomers.SelectedItems(0).Tag)
            Modify()
            If tflvwCustomers.Items.Count > 0 Then
                If intIndex > tflvwCustomers.Items.Count - 1 Then
                    tflvwCustomers.Items(tflvwCustomers.Items.Count - 1).Selected = True
                Else
                    tflvwCustomers.Items(intIndex).Selected = True
                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)
        If Not mbActivated Then
            mbActivated = True
            txtAgentCode.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stretches controls to the client size once the form is at least its minimum width or height.
    ''' Width: the main frame keeps equal margins, e.g. client width 800 with fraMain.Left 8 gives
    ''' 784, the list fills it minus the side panel and 2-pixel gaps, and the text boxes follow the
    ''' list width. Errors are swallowed.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = ClientSize.Width - (fraMain.Left * 2)
                tflvwCustomers.Width = fraMain.Width - tflvwCustomers.Left - 2 - panCustomers.Width - 2
                cboContactService.Width = tflvwCustomers.Width
                txtTermsAndConditions.Width = tflvwCustomers.Width
                txtRateProfileDescription.Width = tflvwCustomers.Width
                txtAgentName.Width = tflvwCustomers.Left + tflvwCustomers.Width - txtAgentName.Left
                panCustomers.Left = tflvwCustomers.Left + tflvwCustomers.Width + 2
                If tflvwCustomers.Columns.Count = 2 Then tflvwCustomers.Columns(1).Width = Math.Abs(tflvwCustomers.Width - tflvwCustomers.Columns(0).Width)
                lnkRateProfileDetails.Left = fraMain.Left + fraMain.Width - lnkRateProfileDetails.Width
                lnkCarrierRestrictions.Left = lnkRateProfileDetails.Left - 8 - lnkCarrierRestrictions.Width
                fraCustomerProfileType.Width = fraMain.Width
                txtSpecificPricingProfile.Width = tflvwCustomers.Width
                lnkWhatsThisSpecificPricing.Left = txtSpecificPricingProfile.Left + txtSpecificPricingProfile.Width + 2

            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                If optCustomer.Checked Or optBenchmark.Checked Or optClient.Checked Then
                    ' Customer-type layouts reserve room for fraCustomerProfileType between the
                    ' frame and the bottom links: client height 600, link height 20, type frame
                    ' 100 and fraMain.Top 10 give 600-5-20-5-100-5-10 = 455.
                    fraMain.Height = ClientSize.Height - 5 - lnkCopyRateProfile.Height - 5 - fraCustomerProfileType.Height - 5 - fraMain.Top
                    tflvwCustomers.Height = fraMain.Height - 5 - txtSpecificPricingProfile.Height - 5 - tflvwCustomers.Top
                    panCustomers.Height = tflvwCustomers.Height
                    fraCustomerProfileType.Top = fraMain.Top + fraMain.Height + 5
                    lnkCopyRateProfile.Top = fraCustomerProfileType.Top + fraCustomerProfileType.Height + 5
                    lnkRateProfileDetails.Top = lnkCopyRateProfile.Top

                Else
                    ' Carrier layout has no type frame, so the same numbers give 600-5-20-5-10 =
                    ' 560.
                    fraMain.Height = ClientSize.Height - 5 - lnkCopyRateProfile.Height - 5 - fraMain.Top
                    tflvwCustomers.Height = fraMain.Height - 5 - txtSpecificPricingProfile.Height - 5 - tflvwCustomers.Top
                    panCustomers.Height = tflvwCustomers.Height
                    lnkCopyRateProfile.Top = fraMain.Top + fraMain.Height + 5
                    lnkRateProfileDetails.Top = lnkCopyRateProfile.Top
                End If
                txtSpecificPricingProfile.Top = tflvwCustomers.Top + tflvwCustomers.Height + 5
                lnkSpecificPricingProfile.Top = txtSpecificPricingProfile.Top
                lnkWhatsThisSpecificPricing.Top = txtSpecificPricingProfile.Top + 1
                lnkCarrierRestrictions.Top = lnkCopyRateProfile.Top
                lnkCustomerRestrictions.Top = lnkCopyRateProfile.Top

            End If
        Catch ex As Exception
            'Suppress startup load error - not important.
        End Try
    End Sub

    ''' <summary>
    ''' Copying works only from a saved, unmodified profile. The server makes the copy and a new
    ''' form loads it; because the RateProfileID setter reports its own errors instead of raising
    ''' them, the new form is shown only if its ID reads back as the copy's ID, and is disposed
    ''' otherwise.
    ''' </summary>
    Private Sub lnkCopyRateProfile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCopyRateProfile.LinkClicked
        Dim objfrmRateProfile As frmRateProfile
        Dim intRateProfileID As Integer

        Try
            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")
            If intRateProfileID = 0 Or Modified Then
                Throw New Exception("Please save your changes before using the copy feature.")

            Else
                Cursor.Current = Cursors.WaitCursor
                intRateProfileID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).CopyRateProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intRateProfileID, pobjUser.UserName)

                objfrmRateProfile = New frmRateProfile
                objfrmRateProfile.MdiParent = pfrmMDIMain
                objfrmRateProfile.RateProfileID = intRateProfileID
                If objfrmRateProfile.RateProfileID = intRateProfileID Then
                    objfrmRateProfile.Show()
                Else
                    objfrmRateProfile.Dispose()
                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            objfrmRateProfile = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' A direct or indirect change only redoes the layout, skipped while populating.
    ''' </summary>
    Private Sub optIsDirect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optIndirect.CheckedChanged, optDirect.CheckedChanged
        If Populating Then Exit Sub
        OnResize(e)
    End Sub

    ''' <summary>
    ''' Customer pricing is edited in a modal dialog on the saved, unmodified profile.
    ''' CustomerPricingModified is cleared first; if it is True afterwards, assigning the form's own
    ''' ID skips the duplicate-open check and fetches the dataset again.
    ''' </summary>
    Private Sub lnkCustomerPricing_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCustomerPricing.LinkClicked
        Dim objCustomerPricing As frmRateProfileCustomerPricing
        Dim intRateProfileID As Integer
        Try
            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")
            If intRateProfileID = 0 Or Modified Then
                Throw New Exception("Please save your changes before editing profile-specific pricing.")
            End If

            CustomerPricingModified = False
            objCustomerPricing = New frmRateProfileCustomerPricing
            objCustomerPricing.ReturnForm = Me
            objCustomerPricing.RateProfileID = mobjDRProfile("RateProfileID")
            objCustomerPricing.ShowDialog(pfrmMDIMain)
            If CustomerPricingModified Then
                ' Added so that costing gets refreshed - if changes in customer pricing occur
                Me.RateProfileID = Me.RateProfileID
            End If
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objCustomerPricing IsNot Nothing) Then objCustomerPricing.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same save-first rule; opens the restriction editor modally with this form as ReturnForm and
    ''' the saved key.
    ''' </summary>
    Private Sub lnkCarrierRestrictions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCarrierRestrictions.LinkClicked
        Dim objfrmRateProfileAgents As frmRateProfileAgents
        Dim intRateProfileID As Integer
        Try
            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")
            If intRateProfileID = 0 Or Modified Then
                Throw New Exception("Please save your changes before editing carrier restrictions.")
            End If

            objfrmRateProfileAgents = New frmRateProfileAgents
            objfrmRateProfileAgents.ReturnForm = Me
            objfrmRateProfileAgents.RateProfileID = intRateProfileID
            objfrmRateProfileAgents.ShowDialog()
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objfrmRateProfileAgents IsNot Nothing) Then objfrmRateProfileAgents.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Explains the specific pricing link for the current type: a Carrier profile points at
    ''' customer pricing, the other types at a carrier profile.
    ''' </summary>
    Private Sub lnkWhatsThisCustomerPricing_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWhatsThisSpecificPricing.LinkClicked
        If optCarrier.Checked Then
            MsgBox("This is an uncommonly used setting that allows you to specify that specific " & vbCrLf & "customer pricing be used for shipments rated with this carrier rate profile.", MsgBoxStyle.Information, pstrMsgBoxTitle)

        Else
            MsgBox("This is an uncommonly used setting that allows you to specify that this customer pricing is only valid " & vbCrLf & "for shipments rated with the specified carrier rate profile.", MsgBoxStyle.Information, pstrMsgBoxTitle)
        End If
    End Sub


    ''' <summary>
    ''' Customer restrictions also need a saved, unmodified profile and open modally with this form
    ''' as ReturnForm.
    ''' </summary>
    Private Sub lnkCustomerRestrictions_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCustomerRestrictions.LinkClicked
        Dim objfrmRateProfileCustomerRestrictions As frmRateProfileCustomerRestrictions
        Dim intRateProfileID As Integer

        Try
            If mobjDRProfile Is Nothing Then intRateProfileID = 0 Else intRateProfileID = mobjDRProfile("RateProfileID")
            If intRateProfileID = 0 Or Modified Then Throw New Exception("Please save your changes before specifying valid customers.")
            objfrmRateProfileCustomerRestrictions = New frmRateProfileCustomerRestrictions
            objfrmRateProfileCustomerRestrictions.ReturnForm = Me
            objfrmRateProfileCustomerRestrictions.RateProfileID = mobjDRProfile("RateProfileID")
            objfrmRateProfileCustomerRestrictions.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objfrmRateProfileCustomerRestrictions IsNot Nothing) Then objfrmRateProfileCustomerRestrictions.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the add and edit links, told apart by sender. Edit finds the table row whose
    ''' BillToContactID matches the selected item. Add picks a contact through the search dialog,
    ''' rejects one already linked and builds a new row from the contact's billing fields. Both then
    ''' open the customer dialog on that row and rebuild the list, and SetAddress works only during
    ''' this window.
    ''' </summary>
    Private Sub lnkAddEditCustomer_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddCustomer.LinkClicked, lnkEditCustomer.LinkClicked
        Dim objfrmRateProfileCustomer As frmRateProfileCustomer
        Dim objfrmContactSearch As frmContactSearch
        Dim objDialogResult As DialogResult
        Dim blnExists As Boolean
        Dim objDR As DataRow
        Dim objDSContact As DataSet
        Try
            If sender Is lnkEditCustomer Then
                objDR = tflvwCustomers.GetItem(tflvwCustomers.SelectedItems(0).Tag)
                mintBillToContactID = objDR("BillToContactID")
                For Each objDR In mobjDSRateProfile.Tables("RateProfileCustomers").Rows
                    If Nz(objDR("BillToContactID"), 0) = mintBillToContactID Then
                        mobjDRRateProfileCustomer = objDR
                        Exit For
                    End If

                Next
                ' Read back from the found row; if none matched, mobjDRRateProfileCustomer is
                ' Nothing and the resulting error is shown.
                mintBillToContactID = mobjDRRateProfileCustomer("BillToContactID")
            Else
                ' Zeroed so that after the modal search a 0 means no contact was picked; the
                ' ContactID setter fills it because mstrContactType is BillTo.
                mintBillToContactID = 0
                mstrContactType = "BillTo"
                objfrmContactSearch = New frmContactSearch
                objfrmContactSearch.ContactType = "BillTo"
                objfrmContactSearch.ReturnForm = Me
                objfrmContactSearch.ShowDialog(pfrmMDIMain)
                If mintBillToContactID = 0 Then Exit Sub
                'find if new bill to customer code is in data row collection - to throw error if already in collection
                Dim objRowFind As DataRow
                blnExists = False
                For Each objRowFind In mobjDSRateProfile.Tables("RateProfileCustomers").Rows
                    If Nz(objRowFind("BillToContactID"), 0) = mintBillToContactID Then
                        blnExists = True
                        Exit For
                    End If

                Next

                ' A contact can be linked only once; the check covers every row in the table,
                ' including rows added earlier in this session.
                If blnExists Then Throw New Exception("Specified customer is already linked to this rate profile.")

                objDSContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBillToContactID, True)
                If objDSContact.Tables("Contacts").Rows.Count = 0 Then Throw New Exception("Could not find specified contact record.")

                ' The new row is marked Modified and takes billing defaults from the contact, with
                ' AlwaysUse3P False and MoveToBillToContactID 0.
                mobjDRRateProfileCustomer = mobjDSRateProfile.Tables("RateProfileCustomers").NewRow
                mobjDRRateProfileCustomer("Modified") = True
                mobjDRRateProfileCustomer("BillToContactID") = mintBillToContactID
                With objDSContact.Tables("Contacts").Rows(0)
                    mobjDRRateProfileCustomer("ContactCode") = .Item("ContactCode")
                    mobjDRRateProfileCustomer("ContactName") = .Item("ContactName")
                    mobjDRRateProfileCustomer("BillToName") = .Item("ContactBillingName")
                    mobjDRRateProfileCustomer("BillToStreet") = .Item("ContactBillingStreet")
                    mobjDRRateProfileCustomer("BillToCity") = .Item("ContactBillingCity")
                    mobjDRRateProfileCustomer("BillToState") = .Item("ContactBillingState")
                    mobjDRRateProfileCustomer("BillToZip") = .Item("ContactBillingZip")
                    mobjDRRateProfileCustomer("BillToCountry") = .Item("ContactBillingCountry")
                    mobjDRRateProfileCustomer("BillToPhone") = .Item("ContactBillingPhone")
                    mobjDRRateProfileCustomer("BillToFax") = .Item("ContactBillingFax")
                    mobjDRRateProfileCustomer("BillToAttention") = .Item("ContactBillingAttention")
                    mobjDRRateProfileCustomer("BillToEmail") = .Item("ContactBillingEmail")
                    mobjDRRateProfileCustomer("AlwaysUse3P") = False
                    mobjDRRateProfileCustomer("MoveToBillToContactID") = 0
                End With

                ' A CarrierBillTo address, if present, replaces the billing fields copied above;
                ' only the first such address is used.
                For Each objDR In objDSContact.Tables("ContactAddresses").Rows
                    If objDR("ContactAddressTypeID") = ContactAddressTypeID.CarrierBillTo Then
                        mobjDRRateProfileCustomer("BillToName") = objDR("Name")
                        mobjDRRateProfileCustomer("BillToStreet") = objDR("Street")
                        mobjDRRateProfileCustomer("BillToCity") = objDR("City")
                        mobjDRRateProfileCustomer("BillToState") = objDR("State")
                        mobjDRRateProfileCustomer("BillToZip") = objDR("Zip")
                        mobjDRRateProfileCustomer("BillToCountry") = objDR("Country")
                        mobjDRRateProfileCustomer("BillToPhone") = objDR("Phone")
                        mobjDRRateProfileCustomer("BillToFax") = objDR("Fax")
                        mobjDRRateProfileCustomer("BillToAttention") = objDR("Attention")
                        mobjDRRateProfileCustomer("BillToEmail") = objDR("Email")
                        Exit For
                    End If
                Next

                ' Added to both the table and the list view before the dialog, so the new customer
                ' is visible while it is being edited.
                mobjDSRateProfile.Tables("RateProfileCustomers").Rows.Add(mobjDRRateProfileCustomer)
                tflvwCustomers.AddRow(mobjDRRateProfileCustomer).Selected = True

                Modify()

            End If

            ' Picking a customer removed earlier in this session cancels its queued deletion, e.g.
            ' remove 57 and then re-add 57, and 57 is no longer sent in aryDeleteCustomers. Only
            ' the first match is removed.
            Dim intIndex As Integer
            For intIndex = 1 To mcolDeleteCustomers.Count
                If mcolDeleteCustomers(intIndex) = mintBillToContactID Then
                    mcolDeleteCustomers.Remove(intIndex)
                    Exit For
                End If
            Next

            objfrmRateProfileCustomer = New frmRateProfileCustomer
            objfrmRateProfileCustomer.ReturnForm = Me
            objfrmRateProfileCustomer.IsReadOnly = Me.IsReadOnly
            'objDR is the new rate profile customer row if adding this rate profile customer
            'objDR is the existing rate profile customer row if editing this rate profile customer
            objDR = mobjDRRateProfileCustomer
            objfrmRateProfileCustomer.SetDataRow(mobjDRRateProfileCustomer)
            ' The edit path marks the row modified only on OK; the add path already did so before
            ' the dialog, so cancelling an add keeps the new row.
            objDialogResult = objfrmRateProfileCustomer.ShowDialog(pfrmMDIMain)
            If sender Is lnkEditCustomer AndAlso objDialogResult = DialogResult.OK Then
                mobjDRRateProfileCustomer("Modified") = True
                Modify()
            End If
            ' The list is rebuilt from the table so dialog edits and added rows show.
            SetupColumnHeaders()
            tflvwCustomers.SetDataTable(mobjDSRateProfile.Tables("RateProfileCustomers"), New String() {"RateProfileCustomerScreenID"})

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objfrmContactSearch IsNot Nothing) Then objfrmContactSearch.Dispose()
            If (objfrmRateProfileCustomer IsNot Nothing) Then objfrmRateProfileCustomer.Dispose()
            objDR = Nothing
            ' Clearing the row here ends the window in which SetAddress can write.
            mobjDRRateProfileCustomer = Nothing
            If (objDSContact IsNot Nothing) Then objDSContact.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the profile search in search mode: a Carrier profile looks for a Customer pricing
    ''' profile, the other types for a Carrier one. While the dialog is open, assigning
    ''' RateProfileID links the picked profile instead of loading it, and Finally ends that mode.
    ''' </summary>
    Private Sub lnkSpecificPricingProfile_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSpecificPricingProfile.LinkClicked
        Dim objfrmRPSearch As frmRateProfileSearch
        Try
            objfrmRPSearch = New frmRateProfileSearch
            If optCarrier.Checked Then
                mstrRateProfileSearchType = "Customer"
            Else
                mstrRateProfileSearchType = "Carrier"
            End If
            objfrmRPSearch.ReturnForm = Me
            objfrmRPSearch.ShowDialog(pfrmMDIMain)
        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            If (objfrmRPSearch IsNot Nothing) Then objfrmRPSearch.Dispose()
            mstrRateProfileSearchType = ""
            UpdateUI()
        End Try

    End Sub


    ''' <summary>
    ''' The Delete key clears the linked pricing profile and marks the form modified; on save, a
    ''' link loaded earlier is then deleted.
    ''' </summary>
    Private Sub txtSpecificPricingProfile_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSpecificPricingProfile.KeyUp
        If e.KeyCode = Keys.Delete Then
            mintSpecificPricingProfileID = 0
            txtSpecificPricingProfile.Text = ""
            Modify()
        End If
    End Sub
End Class
