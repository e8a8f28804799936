' A dialog that edits one customer-pricing DataRow belonging to a rate profile. The constructor
' fills both pricing-method combos from a single lookup call. This has to happen before the caller
' passes in the row with SetRateProfileCustomerPricingDataRow, because that method picks defaults
' from the combo items and matches the row against them. OK writes the control values back into
' the same row object and returns DialogResult.OK. Percentage-type methods are stored as fractions
' and shown as percents. Option Compare Text makes string comparisons in the file
' case-insensitive.
Option Compare Text

Imports BridaLin

Public Class frmRateProfileCustomerPricingEdit
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' The caller's own row, not a copy. OK writes straight into it. Loading may also write default
    ''' method IDs into it, and those stay even if the user cancels.
    ''' </summary>
    Private mobjDRPricing As DataRow
    ''' <summary>
    ''' Zero means no rate profile is chosen, and OK refuses to save in that state.
    ''' </summary>
    Private mintPricingRateProfileID As Integer
    ''' <summary>
    ''' Passed to the rate profile search form as its BillToContactID.
    ''' </summary>
    Private mintBillAsContactID As Integer

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Call InitializeForm()

    End Sub

    ''' <summary>
    ''' Call this after construction, once the combos are loaded. It copies the row's values into
    ''' the controls and then clears Modified, so the form opens unmodified.
    ''' </summary>
    Public Sub SetRateProfileCustomerPricingDataRow(ByRef objDR As DataRow, ByVal intBillAsContactID As Integer)

        Dim objCI As ComboItem

        Try

            mobjDRPricing = objDR
            mintBillAsContactID = intBillAsContactID

            With mobjDRPricing

                mintPricingRateProfileID = Nz(.Item("PricingRateProfileID"), 0)
                Me.txtRateProfileDescription.Text = Nz(.Item("PricingRateProfileDescription"))

                ' A missing or zero method ID is replaced in the row by the first combo item's ID,
                ' so the match loop below always finds an item. If the combo is empty, nothing is
                ' written and no item is selected.
                If Nz(.Item("CustomerPricingMethodID"), 0) = 0 AndAlso cboCustomerPricingMethod.Items.Count > 0 Then .Item("CustomerPricingMethodID") = CType(cboCustomerPricingMethod.Items(0), ComboItem).ID

                For Each objCI In Me.cboCustomerPricingMethod.Items
                    If objCI.ID = CInt(Nz(.Item("CustomerPricingMethodID"), 0)) Then
                        Me.cboCustomerPricingMethod.SelectedItem = objCI
                        Exit For
                    End If
                Next

                ' For the four percentage methods, the row holds a fraction that is shown as a
                ' percent, so 0.15 displays as 15. Any other method shows the stored factor
                ' unchanged. OK applies the reverse scaling.
                Select Case Nz(.Item("CustomerPricingMethodID"), 0)
                    Case clsTFEnums.CustomerPricingMethodID.CostPlusFlatFactor,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentCustomerTotal,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentGrossMargin,
                         clsTFEnums.CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                        Me.tfdecCustomerPricingMethodFactor.Value = 100.0 * Nz(.Item("CustomerPricingMethodFactor"), 0)
                    Case Else
                        Me.tfdecCustomerPricingMethodFactor.Value = Nz(.Item("CustomerPricingMethodFactor"), 0)
                End Select

                Me.tfdecMinimumMarkup.Value = Nz(.Item("MinimumMarkup"), 0)
                Me.tfdecMaximumMarkup.Value = Nz(.Item("MaximumMarkup"), 0)
                Me.tfdecMinimumCharge.Value = Nz(.Item("MinimumCharge"), 0)

                ' The same defaulting as the main method, applied to the minimum-shipment method.
                ' It also writes into the row when the value is missing or zero.
                If Nz(.Item("MinimumShipmentCustomerPricingMethodID"), 0) = 0 AndAlso cboMinimumShipmentCustomerPricingMethod.Items.Count > 0 Then .Item("MinimumShipmentCustomerPricingMethodID") = CType(cboMinimumShipmentCustomerPricingMethod.Items(0), ComboItem).ID

                For Each objCI In Me.cboMinimumShipmentCustomerPricingMethod.Items
                    If objCI.ID = CInt(Nz(.Item("MinimumShipmentCustomerPricingMethodID"), 0)) Then
                        Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem = objCI
                        Exit For
                    End If
                Next

                ' Uses the same percent display scaling as the main factor, for the
                ' minimum-shipment factor.
                Select Case Nz(.Item("MinimumShipmentCustomerPricingMethodID"), 0)
                    Case clsTFEnums.CustomerPricingMethodID.CostPlusFlatFactor,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentCustomerTotal,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentGrossMargin,
                         clsTFEnums.CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value = 100.0 * Nz(.Item("MinimumShipmentCustomerPricingMethodFactor"), 0)
                    Case Else
                        Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value = Nz(.Item("MinimumShipmentCustomerPricingMethodFactor"), 0)
                End Select

                Me.tfdecMinimumShipmentFreightChargeLimit.Value = nz(.Item("MinimumShipmentFreightChargeLimit"), 0)

                Me.Modified = False

            End With

        Catch objEX As Exception
            Throw objEX
        Finally
            objCI = Nothing
            ' Runs even after a failure, so the enabled state of the factor boxes always follows
            ' the current combo selections.
            Call Me.UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Get returns the cached ID. Set fetches the profile from the server to refresh the
    ''' description. On any error it shows a message instead of throwing.
    ''' </summary>
    Public Property RateProfileID() As Integer

        Get
            Return mintPricingRateProfileID
        End Get
        Set(ByVal intSelection As Integer)

            Dim objDS As DataSet

            Try

                objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin")), IRateProfiles).GetRateProfile(pRequestSettings, pobjUser.CompanyID, 0, intSelection, True)
                ' The ID and description are only assigned after this check passes, so a failed
                ' lookup keeps the previously chosen profile.
                If objDS.Tables(0).Rows.Count = 0 Then Throw New Exception("Error retrieving rate profile from database.")

                mintPricingRateProfileID = intSelection
                txtRateProfileDescription.Text = Nz(objDS.Tables(0).Rows(0).Item("RateProfileDescription"))

            Catch objEX As Exception
                Call ShowErrorMsg(objEX, False)
            Finally
                If Not objDS Is Nothing Then Call objDS.Dispose()
            End Try

        End Set
    End Property

    ' ***************************************************************************
    ' ***************************************************************************
    '	Private Helper functions
    ' ***************************************************************************
    ' ***************************************************************************
    Private Sub InitializeForm()

        Dim objDS As DataSet
        Dim objDR As DataRow

        Try

            Call TFInitializeForm()

            ' One lookup result fills both combos, so the main and minimum-shipment lists always
            ' contain the same method IDs in the same order.
            objDS = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), ILookups).GetCustomerPricingMethods(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)

            'load pricing method combo
            With cboCustomerPricingMethod
                .Items.Clear()
                For Each objDR In objDS.Tables(0).Rows
                    .Items.Add(New ComboItem(Nz(objDR.Item("CustomerPricingMethod")), Nz(objDR.Item("CustomerPricingMethodID"), 0)))
                Next
            End With

            'load minimum pricing method combo
            With cboMinimumShipmentCustomerPricingMethod
                .Items.Clear()
                For Each objDR In objDS.Tables(0).Rows
                    .Items.Add(New ComboItem(Nz(objDR.Item("CustomerPricingMethod")), Nz(objDR.Item("CustomerPricingMethodID"), 0)))
                Next
            End With

        Catch objEX As Exception
            Throw objEX
        Finally
            If Not objDS Is Nothing Then Call objDS.Dispose()
            objDR = Nothing
        End Try

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Writes nothing back to the row. Any default method IDs set during loading remain in it.
        Me.Modified = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    ''' <summary>
    ''' Validation and write-back errors are shown as messages. DialogResult is not set, so the
    ''' dialog stays open for correction.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        Dim obj As DataRow

        Try
            'get the selection
            If mintPricingRateProfileID = 0 Then Throw New Exception("Please select the rate profile.")
            ' Only the main method is required. The minimum-shipment method may be left empty and
            ' is handled further down.
            If Me.cboCustomerPricingMethod.SelectedItem Is Nothing Then Throw New Exception("Please select a pricing method.")

            ' Writes into the caller's row itself, so the values are visible to the caller as soon
            ' as this handler runs, even before the dialog closes.
            obj = mobjDRPricing

            With obj
                .Item("PricingRateProfileID") = mintPricingRateProfileID
                .Item("PricingRateProfileDescription") = Me.txtRateProfileDescription.Text

                .Item("CustomerPricingMethodID") = CType(Me.cboCustomerPricingMethod.SelectedItem, ComboItem).ID
                .Item("CustomerPricingMethod") = CType(Me.cboCustomerPricingMethod.SelectedItem, ComboItem).Value

                ' This reverses the load scaling. For percentage methods an entry of 15 is stored
                ' as 0.15. FlatFactor is stored exactly as entered. Any other method stores 0,
                ' discarding whatever was in the factor box.
                Select Case CType(Me.cboCustomerPricingMethod.SelectedItem, ComboItem).ID
                    Case clsTFEnums.CustomerPricingMethodID.CostPlusFlatFactor,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentCustomerTotal,
                         clsTFEnums.CustomerPricingMethodID.PercentOfCurrentGrossMargin,
                         clsTFEnums.CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                        .Item("CustomerPricingMethodFactor") = CType(Me.tfdecCustomerPricingMethodFactor.Value, Double) / 100
                    Case clsTFEnums.CustomerPricingMethodID.FlatFactor
                        .Item("CustomerPricingMethodFactor") = Me.tfdecCustomerPricingMethodFactor.Value
                    Case Else
                        .Item("CustomerPricingMethodFactor") = 0
                End Select

                ' Markups and the minimum charge are stored as entered, with no percent scaling.
                .Item("MinimumMarkup") = Me.tfdecMinimumMarkup.Value
                .Item("MaximumMarkup") = Me.tfdecMaximumMarkup.Value
                .Item("MinimumCharge") = Me.tfdecMinimumCharge.Value

                ' With no minimum-shipment method selected, its ID, factor and freight charge
                ' limit are all stored as 0. Its method-name column is left as it was.
                If Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem Is Nothing Then
                    .Item("MinimumShipmentCustomerPricingMethodID") = 0
                    .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                    .Item("MinimumShipmentFreightChargeLimit") = 0
                Else
                    .Item("MinimumShipmentCustomerPricingMethodID") = CType(Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).ID
                    .Item("MinimumShipmentCustomerPricingMethod") = CType(Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).Value
                    Select Case CType(Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).ID
                        Case clsTFEnums.CustomerPricingMethodID.CostPlusFlatFactor,
                             clsTFEnums.CustomerPricingMethodID.PercentOfCurrentCustomerTotal,
                             clsTFEnums.CustomerPricingMethodID.PercentOfCurrentGrossMargin,
                             clsTFEnums.CustomerPricingMethodID.PercentOfGrossWhenCostPlus
                            ' Same scaling rule as the main factor: a percent of 25 is stored as
                            ' 0.25.
                            .Item("MinimumShipmentCustomerPricingMethodFactor") = CType(Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value, Double) / 100
                        Case clsTFEnums.CustomerPricingMethodID.FlatFactor
                            .Item("MinimumShipmentCustomerPricingMethodFactor") = Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Value
                        Case Else
                            .Item("MinimumShipmentCustomerPricingMethodFactor") = 0
                    End Select
                    ' The freight charge limit is only taken from its control when a
                    ' minimum-shipment method is selected.
                    .Item("MinimumShipmentFreightChargeLimit") = Me.tfdecMinimumShipmentFreightChargeLimit.Value
                End If
            End With

            ' Modified is cleared before closing so that the row just written is treated as the
            ' saved state.
            Me.Modified = False
            Me.DialogResult = Windows.Forms.DialogResult.OK

            obj = Nothing

        Catch objEX As Exception
            Call ShowErrorMsg(objEX, False)
        End Try

    End Sub

    Private Sub lnkGetRateProfile_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetRateProfile.LinkClicked

        Dim objForm As frmRateProfileSearch

        Try

            objForm = New frmRateProfileSearch

            ' The search form is opened with type "Carrier", the bill-as contact and this form as
            ' its ReturnForm.
            objForm.RateProfileType = "Carrier"
            objForm.BillToContactID = mintBillAsContactID
            objForm.ReturnForm = Me
            objForm.ShowDialog(pfrmMDIMain)

        Catch objEX As Exception
            Call ShowErrorMsg(objEX, False)
        Finally
            If Not objForm Is Nothing Then Call objForm.Dispose()
            ' Re-evaluates the factor boxes after the search dialog closes, whether or not a
            ' profile was picked.
            Call Me.UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Each factor box is disabled when its combo has no selection or when the selected method is
    ''' TF. Otherwise it is enabled.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        If Me.cboCustomerPricingMethod.SelectedItem Is Nothing Then
            Me.tfdecCustomerPricingMethodFactor.Enabled = False
        Else
            Me.tfdecCustomerPricingMethodFactor.Enabled = Not (CType(Me.cboCustomerPricingMethod.SelectedItem, ComboItem).ID = clsTFEnums.CustomerPricingMethodID.TF) ' [Rate Pricing Summary] when CustomerPricingMethod = TF, Pricing factor should be readonly.
        End If

        If Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem Is Nothing Then
            Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Enabled = False
        Else
            Me.tfdecMinimumShipmentCustomerPricingMethodFactor.Enabled = Not (CType(Me.cboMinimumShipmentCustomerPricingMethod.SelectedItem, ComboItem).ID = clsTFEnums.CustomerPricingMethodID.TF) ' [Rate Pricing Summary] when CustomerPricingMethod = TF, Pricing factor should be readonly.
        End If

        ' The base form's UI update runs after the factor boxes are set.
        MyBase.UpdateUI()

    End Sub

End Class
