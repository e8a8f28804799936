' Sets up the rate profile detail editor and routes its record commands to the four tabs: pricing,
' FAK, fuel surcharge and accessorial. InitializeForm fills every lookup combo and then calls the
' four Pick routines. The RateBaseID and ContactAgentAccountID setters look up the chosen item,
' show its description and copy its fields into the current pricing row (mobjDRPricing).
' NewRecord, SaveRecord and DeleteRecord each act only on the tab shown in tabMain. The Populating
' flag is shared state: while it is True, the setters do not mark pricing as modified. Option
' Compare Text makes every string comparison here case-insensitive, including the Select Case on
' list view names.
Option Compare Text

Imports System.ComponentModel
Imports System.Windows.Forms
Imports BridaLin

Partial Public Class frmRateProfileDetails
  Inherits frmTFBase

  ''' <summary>
  ''' Returns the same fixed text whatever state the form is in.
  ''' </summary>
  Public ReadOnly Property PolicyName As String
    Get
      Return "Rate Profile"
    End Get
  End Property

  ''' <summary>
  ''' Order matters here: base initialisation, decimal formats and ID resets come first, then all
  ''' combos are filled, and the Pick routines run last so they see complete lists. Populating stays
  ''' True throughout, so any setter triggered while loading leaves mbPricingModified alone.
  ''' </summary>
  Private Sub InitializeForm()
    Dim objLookups As ILookups
    Dim objDS As DataSet
    Dim objDR As DataRow
    Dim i As Integer
    Dim cboCharges As ComboBox
    Dim cboRateTypes As ComboBox

    Try
      TFInitializeForm()

      tfdecMinimumCharge.NumberOfDecimals = 2
      tfdecMaximumCharge.NumberOfDecimals = 2

      ' Resetting both IDs to 0 means a later setter call with 0 counts as no change and does not
      ' flag the pricing as modified.
      mintRateBaseID = 0
      mintRateProfileID = 0

      tfdecFreightClassFrom.NumberOfDecimals = 1
      tfdecFreightClassTo.NumberOfDecimals = 1
      tfdecNegotiatedFreightClass.NumberOfDecimals = 1

      ' Set before any combo item is added, so anything that fires during filling runs with
      ' Populating True.
      Populating = True

      ' Each of the three pricing filter combos, and their FAK twins below, begins with "*" and is
      ' left pointing at that first item.
      With cboDirectOrIndirect_Pricing
        .Items.Add("*")
        .Items.Add("Direct")
        .Items.Add("Indirect")
        .SelectedIndex = 0
      End With

      With cboMethodOfPayment_Pricing
        .Items.Add("*")
        .Items.Add("PPD")
        .Items.Add("COL")
        .Items.Add("3P")
        .SelectedIndex = 0
      End With

      With cboIntrastateOrInterstate_Pricing
        .Items.Add("*")
        .Items.Add("Intrastate")
        .Items.Add("Interstate")
        .SelectedIndex = 0
      End With

      ' Unlike the filter combos, the discount type has no "*" entry and defaults to Simple.
      With cboDiscountType
        .Items.Add("Simple")
        .Items.Add("Billed Weight Range")
        .SelectedIndex = 0
      End With

      With cboDirectOrIndirect_FAK
        .Items.Add("*")
        .Items.Add("Direct")
        .Items.Add("Indirect")
        .SelectedIndex = 0
      End With

      With cboMethodOfPayment_FAK
        .Items.Add("*")
        .Items.Add("PPD")
        .Items.Add("COL")
        .Items.Add("3P")
        .SelectedIndex = 0
      End With

      With cboIntrastateOrInterstate_FAK
        .Items.Add("*")
        .Items.Add("Intrastate")
        .Items.Add("Interstate")
        .SelectedIndex = 0
      End With

      ' The lookup service is resolved through the remoting helper from an assembly-qualified type
      ' name and cast to ILookups.
      objLookups = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin"))

      objDS = objLookups.GetCharges(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)

      ' The upper bound is Rows.Count + 1, so there is a slot for the blank entry at index 0 and
      ' slots 1..Count for the rows. For example, 3 charges give indexes 0 to 4, of which 0 to 3
      ' are used. mstrChargeTypes(n) holds the charge type of cboCharge item n.
      ReDim mstrChargeTypes(objDS.Tables(0).Rows.Count + 1)

      cboCharges = cboCharge
      cboCharges.Items.Clear()
      ' This blank item with ID 0 sits at index 0, which pairs it with the empty charge type
      ' stored in mstrChargeTypes(0).
      cboCharges.Items.Add(New ComboItem("", 0))

      mstrChargeTypes(0) = ""

      i = 0
      ' i is incremented before use, so the nth row lands at combo index n and array index n,
      ' keeping the two parallel.
      For Each objDR In objDS.Tables(0).Rows
        i += 1
        cboCharges.Items.Add(New ComboItem(Nz(objDR("ChargeCode")), Nz(objDR("ChargeID"), 0), Nz(objDR("ChargeDescription"))))
        mstrChargeTypes(i) = Nz(objDR("ChargeType"))
      Next
      cboCharges = Nothing

      ' The charges DataSet is disposed here because objDS is about to be reused; the Finally
      ' block only disposes whatever objDS holds at the end.
      objDS.Dispose()

      objDS = objLookups.GetRateTypes(pRequestSettings, "")

      ' The rate type combo also starts with a blank ID 0 entry, but no parallel array is kept for
      ' it.
      cboRateTypes = cboRateType
      cboRateTypes.Items.Clear()
      cboRateTypes.Items.Add(New ComboItem("", 0))
      For Each objDR In objDS.Tables(0).Rows
        cboRateTypes.Items.Add(New ComboItem(Nz(objDR("RateTypeDescription")), Nz(objDR("RateTypeID"), 0)))
      Next
      cboRateTypes = Nothing

      ' The list is cleared first, and no SelectedIndex is set, so the blank first item only
      ' becomes current once something selects it.
      With cboFuelSurchargePricingMethod
        .Items.Clear()
        .Items.Add("")
        .Items.Add("% of Net")
        .Items.Add("Per Distance Unit")
      End With

      ' Cleared and filled in this fixed order; no default selection is made here.
      With cboApplyWhen
        .Items.Clear()
        .Items.Add("Requested")
        .Items.Add("Requested + Weight in Range")
        .Items.Add("Always")
        .Items.Add("Length in Range")
        .Items.Add("Longest Piece in Range")
        .Items.Add("COD Amt in Range")
        .Items.Add("NYC Metro Area")
        .Items.Add("DC Metro Area")
        .Items.Add("RDFS Geographic Line-Haul Surcharge Area")
        .Items.Add("High Cost Delivery Area")
        .Items.Add("US-CA or CA-US")
      End With

      ' Called only after every combo has been filled, while Populating is still True.
      PickPricing()
      PickFAK()
      PickFuelSurcharge()
      PickAccessorial()

    Catch excep As Exception
      Throw excep
    Finally
      ' Always drops Populating back to False, even if it was True on entry, unlike the property
      ' setters, which restore the previous value.
      Populating = False

      objDR = Nothing

      ' Disposes whichever DataSet was assigned last: normally the rate types, or the charges if
      ' the failure came before that reassignment.
      If objDS IsNot Nothing Then objDS.Dispose()

      objLookups = Nothing

    End Try

  End Sub

  ''' <summary>
  ''' Rebuilds the columns of the list view whose name is passed in; an unknown name changes no list
  ''' view but still triggers the resize. Each TFAddColumn takes a key, header, width, alignment and
  ''' a format such as Currency, Percent, Decimal(n) or TFDateInt. The pricing keys match the
  ''' pricing row fields that the RateBaseID setter writes, such as RateBaseType,
  ''' RateBaseDescription and RateBaseDateInt, before the list view row is updated.
  ''' </summary>
  Private Sub SetupColumnHeaders(strListview As String)

    Select Case strListview
      Case "tflvwPricing"
        With tflvwPricing
          .TFClear()
          .TFAddColumn("DirectOrIndirect", "Direct/Indirect", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("MethodOfPayment", "Payment", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("IntrastateOrInterstate", "Intra/Inter", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("Filters", "Filters", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("RateBaseType", "Rate Base Type", 100, HorizontalAlignment.Center, "")
          .TFAddColumn("RateBaseDescription", "Rate Base Desc.", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("RateBaseDateInt", "Version Date", 100, HorizontalAlignment.Center, "TFDateInt")
          .TFAddColumn("MinimumCharge", "Min. Chg.", 80, HorizontalAlignment.Center, "Currency")
          .TFAddColumn("MaximumCharge", "Max. Chg.", 80, HorizontalAlignment.Center, "Currency")
          .TFAddColumn("MinimumWeight", "Min. Wt.", 80, HorizontalAlignment.Center, "Decimal(2)")
          .TFAddColumn("MaximumWeight", "Max. Wt.", 80, HorizontalAlignment.Center, "Decimal(2)")
          .TFAddColumn("DiscountType", "Discount Type", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("DiscountTypeDescription", "Discount", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("RebateTypeDescription", "Rebate", 80, HorizontalAlignment.Center, "")

        End With

      Case "tflvwFAK"
        With tflvwFAK
          .TFClear()
          .TFAddColumn("DirectOrIndirect", "Direct/Indirect", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("MethodOfPayment", "Payment", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("IntrastateOrInterstate", "Intra/Inter", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("Filters", "Filters", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("FreightClassFrom", "From", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("FreightClassTo", "To", 80, HorizontalAlignment.Center, "")
          .TFAddColumn("NegotiatedFreightClass", "FAK", 80, HorizontalAlignment.Center, "")
        End With

      Case "tflvwPricingFilters"
        With tflvwPricingFilters
          .TFClear()
          .TFAddColumn("FilterTypeDescription", "Filter Type", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("FilterValue1", "From Value", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("FilterValue2", "To Value", 100, HorizontalAlignment.Left, "")
          ' Zero width keeps the filter row ID on each item without showing it; the discount and
          ' FAK filter lists below use the same approach.
          .TFAddColumn("RateProfilePricingFilterID", "RateProfilePricingFilterID", 0, HorizontalAlignment.Left, "")
        End With

      Case "tflvwPricingDiscounts"
        With tflvwPricingDiscounts
          .TFClear()
          ' The header text states the range rule for discounts: above the From value, up to and
          ' including the To value.
          .TFAddColumn("FilterValue1", "From Value (>)", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("FilterValue2", "To Value (<=)", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("Discount", "Discount", 80, HorizontalAlignment.Center, "Percent")
          .TFAddColumn("Rebate", "Rebate", 80, HorizontalAlignment.Center, "Percent")
          .TFAddColumn("MinimumCharge", "Minimum", 80, HorizontalAlignment.Center, "Currency")
          .TFAddColumn("MaximumCharge", "Maximum", 80, HorizontalAlignment.Center, "Currency")
          .TFAddColumn("RateProfilePricingDiscountID", "RateProfilePricingDiscountID", 0, HorizontalAlignment.Left, "")
        End With

      Case "tflvwFAKFilters"
        With tflvwFAKFilters
          .TFClear()
          .TFAddColumn("FilterTypeDescription", "Filter Type", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("FilterValue1", "From Value", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("FilterValue2", "To Value", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("RateProfileFAKFilterID", "RateProfileFAKFilterID", 0, HorizontalAlignment.Left, "")
        End With

      Case "tflvwFuelSurcharge"
        With tflvwFuelSurcharge
          .TFClear()
          .TFAddColumn("FuelSurchargeAverageAmountFrom", "Avg. Amt. From", 120, HorizontalAlignment.Left, "")
          .TFAddColumn("FuelSurchargeAverageAmountTo", "Avg. Amt. To", 120, HorizontalAlignment.Left, "")
          .TFAddColumn("FuelSurchargePricingMethodFactor", "Surcharge Factor", 120, HorizontalAlignment.Left, "Decimal(6)")
          .TFAddColumn("FuelSurchargePricingMethod", "Surcharge Type", 120, HorizontalAlignment.Left, "")
        End With

      Case "tflvwAccessorial"
        With tflvwAccessorial
          .TFClear()
          .TFAddColumn("ChargeCode", "Chg. Code", 80, HorizontalAlignment.Left, "")
          .TFAddColumn("ChargeDescription", "Chg. Desc.", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("ChargeType", "Chg. Type", 80, HorizontalAlignment.Left, "")
          .TFAddColumn("RateTypeDescription", "Rate Type", 80, HorizontalAlignment.Left, "")
          .TFAddColumn("Rate", "Rate", 60, HorizontalAlignment.Left, "Decimal(2)")
          .TFAddColumn("MinimumCharge", "Min", 60, HorizontalAlignment.Left, "Currency")
          .TFAddColumn("MaximumCharge", "Max", 60, HorizontalAlignment.Left, "Currency")
          .TFAddColumn("ApplyWhen", "Apply When", 100, HorizontalAlignment.Left, "")
          .TFAddColumn("ApplyWhenRangeFrom", "Range From", 60, HorizontalAlignment.Left, "Decimal(1)")
          .TFAddColumn("ApplyWhenRangeTo", "Range To", 60, HorizontalAlignment.Left, "Decimal(1)")
        End With

    End Select

    ' Raised after the columns change so the form lays itself out again for the new column set.
    OnResize(New EventArgs)

  End Sub

  ''' <summary>
  ''' The setter saves Populating and sets it True for the update; it counts as a change only when
  ''' not populating and the value differs. A value of 0 or less clears the description and stores
  ''' the value as given, but writes 0 and a null date into the pricing row. With -1, the row
  ''' becomes type "Web" and takes its description from AccountDescription. A positive ID is
  ''' fetched; if it is not found, the error is shown and mintRateBaseID keeps its old value.
  ''' Populating is restored and UpdateUI runs in every case.
  ''' </summary>
  Public Property RateBaseID As Integer
    Get
      Return mintRateBaseID
    End Get
    Set(value As Integer)
      Dim objDT As DataTable

      Dim bolPopulating As Boolean
      Dim bolChanged As Boolean

      Try
        bolPopulating = Populating

        If Not Populating And value <> mintRateBaseID Then bolChanged = True
        Populating = True

        If value <= 0 Then
          txtRateBaseDescription.Text = ""
          mintRateBaseID = value

          If bolChanged Then mbPricingModified = True

          If mobjDRPricing IsNot Nothing Then
            mobjDRPricing("RateBaseID") = 0
            mobjDRPricing("RateBaseDateInt") = DBNull.Value

            If mintRateBaseID = -1 Then
              mobjDRPricing("RateBaseType") = "Web"
              mobjDRPricing("RateBaseDescription") = mobjDRPricing("AccountDescription")
            End If
          End If
        Else

          ' Fetches a single rate base by ID through the remoting helper and keeps only the first
          ' table of the result.
          objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateBases,BridaLin")), IRateBases).GetRateBase(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value).Tables(0)

          If objDT.Rows.Count = 0 Then
            Throw New Exception("Rate base not found.")
          Else
            ' The ID and modified flag are only updated once the lookup has confirmed the rate
            ' base exists.
            mintRateBaseID = value

            If bolChanged Then mbPricingModified = True

            txtRateBaseDescription.Text = objDT.Rows(0)("RateBaseDescription")

            ' The version date is appended only when one is present, giving a display such as
            ' "Description (short date)".
            If Nz(objDT.Rows(0)("RateBaseDateInt"), Nothing) <> Nothing Then
              txtRateBaseDescription.Text += " (" & FormatDateTime(ConvertIntegerToDate(objDT.Rows(0)("RateBaseDateInt")), DateFormat.ShortDate) & ")"
            End If

            If mobjDRPricing IsNot Nothing Then
              mobjDRPricing("RateBaseID") = mintRateBaseID
              mobjDRPricing("RateBaseType") = objDT.Rows(0)("RateBaseType")
              mobjDRPricing("RateBaseDescription") = objDT.Rows(0)("RateBaseDescription")
              mobjDRPricing("RateBaseDateInt") = objDT.Rows(0)("RateBaseDateInt")

              ' Updates the list view item under the current selection, so a selected pricing item
              ' must exist whenever mobjDRPricing is set. The branch for 0 or less makes no such
              ' update.
              tflvwPricing.UpdateRow(tflvwPricing.SelectedItems(0).Tag, mobjDRPricing)
            End If

          End If
        End If

      Catch exExcep As Exception
        ShowErrorMsg(exExcep, False)
      Finally
        ' objDT stays Nothing when the lookup is skipped or fails, so disposal only happens after
        ' a fetch.
        If objDT IsNot Nothing Then objDT.Dispose()

        Populating = bolPopulating

        UpdateUI()
      End Try

    End Set
  End Property

  ''' <summary>
  ''' Follows the same pattern as RateBaseID, but only exactly 0 clears the account, and the row
  ''' gets DBNull rather than 0. Any other value, negative ones included, goes to the carrier
  ''' account lookup. When not found, the old ID and description are kept and the error is shown.
  ''' </summary>
  Public Property ContactAgentAccountID As Integer
    Get
      Return mintContactAgentAccountID
    End Get
    Set(value As Integer)
      Dim objDT As DataTable

      Dim bolPopulating As Boolean
      Dim bolChanged As Boolean

      Try
        bolPopulating = Populating

        If Not Populating And value <> mintContactAgentAccountID Then bolChanged = True
        Populating = True

        If value = 0 Then
          txtContactAgentAccountDescription.Text = ""
          mintContactAgentAccountID = 0

          If bolChanged Then mbPricingModified = True

          If mobjDRPricing IsNot Nothing Then
            mobjDRPricing("ContactAgentAccountID") = DBNull.Value
          End If
        Else

          ' Looks up the account by ID; the zero and empty-string arguments are passed as fixed
          ' values, along with the user name.
          objDT = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts).GetContactAgentAccounts(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value, 0, 0, 0, "", "", pobjUser.UserName).Tables(0)

          If objDT.Rows.Count = 0 Then
            Throw New Exception("Carrier account not found.")
          Else
            mintContactAgentAccountID = value

            If bolChanged Then mbPricingModified = True

            txtContactAgentAccountDescription.Text = objDT.Rows(0)("AccountDescription")

            If mobjDRPricing IsNot Nothing Then
              mobjDRPricing("ContactAgentAccountID") = mintContactAgentAccountID
              mobjDRPricing("AccountDescription") = objDT.Rows(0)("AccountDescription")

              ' Refreshes the selected pricing list view item from the updated row, which again
              ' needs a selected item.
              tflvwPricing.UpdateRow(tflvwPricing.SelectedItems(0).Tag, mobjDRPricing)
            End If

            If bolChanged Then mbPricingModified = True

          End If
        End If

      Catch exExcep As Exception
        ShowErrorMsg(exExcep, False)
      Finally
        If objDT IsNot Nothing Then objDT.Dispose()

        Populating = bolPopulating

        UpdateUI()
      End Try

    End Set
  End Property

  ''' <summary>
  ''' For the tab shown, a new entry starts only when there is no current row or the current row
  ''' already has a nonzero ID. If the current row's ID is 0, nothing happens; any other tab index
  ''' does nothing.
  ''' </summary>
  Public Sub NewRecord()

    If tabMain.SelectedIndex = TAB_PRICING Then

      If mobjDRPricing Is Nothing Then
        NewPricing()
      Else
        If mobjDRPricing("RateProfilePricingID") <> 0 Then
          NewPricing()
        End If
      End If

    ElseIf tabMain.SelectedIndex = TAB_FAK Then

      If mobjDRFAK Is Nothing Then
        NewFAK()
      Else
        If mobjDRFAK("RateProfileFAKID") <> 0 Then
          NewFAK()
        End If
      End If

    ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then

      If mobjDRFuelSurcharge Is Nothing Then
        NewFuelSurcharge()
      Else
        If mobjDRFuelSurcharge("RateProfileFuelSurchargeDetailID") <> 0 Then
          NewFuelSurcharge()
        End If
      End If

    ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then

      If mobjDRAccessorial Is Nothing Then
        NewAccessorial()
      Else
        If mobjDRAccessorial("RateProfileAccessorialID") <> 0 Then
          NewAccessorial()
        End If
      End If

    End If

  End Sub

  ''' <summary>
  ''' Hands the save to the routine for the tab shown; any other tab index saves nothing.
  ''' </summary>
  Public Sub SaveRecord()

    If tabMain.SelectedIndex = TAB_PRICING Then
      SavePricing()
    ElseIf tabMain.SelectedIndex = TAB_FAK Then
      SaveFAK()
    ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then
      SaveFuelSurcharge()
    ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then
      SaveAccessorial()
    End If

  End Sub

  ''' <summary>
  ''' Deletion first checks the File.Delete permission and asks for confirmation, with No as the
  ''' default button. The server delete runs before the local removal, so if it throws, the DataSet
  ''' and list view stay unchanged and the error is shown. Because Exit Sub inside Try still runs
  ''' Finally, UpdateUI also runs after a refusal or a No answer.
  ''' </summary>
  Public Sub DeleteRecord()
    Dim objRateProfiles As IRateProfiles
    Dim intIndex As Integer

    Try

      If Not pfrmMDIMain.IsApplicationFunctionEnabled("File.Delete") Then Exit Sub

      If MsgBox("Are you sure you want to delete this entry?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

      ' One service object serves all four tabs; only the delete method and ID column differ.
      objRateProfiles = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IRateProfiles,BridaLin"))

      If tabMain.SelectedIndex = TAB_PRICING Then

        objRateProfiles.DeleteRateProfilePricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                                                       mobjDRPricing("RateProfilePricingID"), pobjUser.UserName)

        ' Removes the row from the in-memory table; the list view item is removed separately
        ' below.
        mobjDSProfile.Tables("RateProfilePricing").Rows.Remove(mobjDRPricing)

        ' The index must be read before RemoveRow, because the selection disappears with the item.
        ' For example, deleting index 4 of 5 leaves 4 items, so 4 is greater than 3 and index 3 is
        ' selected. Deleting index 1 of 5 selects the item that moved up into index 1.
        intIndex = tflvwPricing.SelectedItems(0).Index
        tflvwPricing.RemoveRow(tflvwPricing.SelectedItems(0).Tag)

        If tflvwPricing.Items.Count > 0 Then
          If intIndex > tflvwPricing.Items.Count - 1 Then
            tflvwPricing.Items(tflvwPricing.Items.Count - 1).Selected = True
          Else
            tflvwPricing.Items(intIndex).Selected = True
          End If
          tflvwPricing.SelectedItems(0).EnsureVisible()
        End If

        ' Runs even when the list is now empty and nothing is selected; the other three tabs below
        ' follow the same steps.
        PickPricing()

      ElseIf tabMain.SelectedIndex = TAB_FAK Then

        objRateProfiles.DeleteRateProfileFAK(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                                        mobjDRFAK("RateProfileFAKID"), pobjUser.UserName)

        mobjDSProfile.Tables("RateProfileFAK").Rows.Remove(mobjDRFAK)

        intIndex = tflvwFAK.SelectedItems(0).Index
        tflvwFAK.RemoveRow(tflvwFAK.SelectedItems(0).Tag)

        If tflvwFAK.Items.Count > 0 Then
          If intIndex > tflvwFAK.Items.Count - 1 Then
            tflvwFAK.Items(tflvwFAK.Items.Count - 1).Selected = True
          Else
            tflvwFAK.Items(intIndex).Selected = True
          End If
          tflvwFAK.SelectedItems(0).EnsureVisible()
        End If

        PickFAK()

      ElseIf tabMain.SelectedIndex = TAB_FUELSURCHARGE Then

        ' Deletion is keyed on RateProfileFuelSurchargeDetailID, and the local row is removed from
        ' the RateProfileFuelSurchargeDetails table.
        objRateProfiles.DeleteRateProfileFuelSurchargeDetail(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                                        mobjDRFuelSurcharge("RateProfileFuelSurchargeDetailID"), pobjUser.UserName)

        mobjDSProfile.Tables("RateProfileFuelSurchargeDetails").Rows.Remove(mobjDRFuelSurcharge)

        intIndex = tflvwFuelSurcharge.SelectedItems(0).Index
        tflvwFuelSurcharge.RemoveRow(tflvwFuelSurcharge.SelectedItems(0).Tag)

        If tflvwFuelSurcharge.Items.Count > 0 Then
          If intIndex > tflvwFuelSurcharge.Items.Count - 1 Then
            tflvwFuelSurcharge.Items(tflvwFuelSurcharge.Items.Count - 1).Selected = True
          Else
            tflvwFuelSurcharge.Items(intIndex).Selected = True
          End If
          tflvwFuelSurcharge.SelectedItems(0).EnsureVisible()
        End If

        PickFuelSurcharge()

      ElseIf tabMain.SelectedIndex = TAB_ACCESSORIAL Then

        objRateProfiles.DeleteRateProfileAccessorial(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID,
                                        mobjDRAccessorial("RateProfileAccessorialID"), pobjUser.UserName)

        ' The accessorial table is named RateProfileAccessorials, in the plural, unlike the
        ' pricing and FAK tables.
        mobjDSProfile.Tables("RateProfileAccessorials").Rows.Remove(mobjDRAccessorial)

        intIndex = tflvwAccessorial.SelectedItems(0).Index
        tflvwAccessorial.RemoveRow(tflvwAccessorial.SelectedItems(0).Tag)

        If tflvwAccessorial.Items.Count > 0 Then
          If intIndex > tflvwAccessorial.Items.Count - 1 Then
            tflvwAccessorial.Items(tflvwAccessorial.Items.Count - 1).Selected = True
          Else
            tflvwAccessorial.Items(intIndex).Selected = True
          End If
          tflvwAccessorial.SelectedItems(0).EnsureVisible()
        End If

        PickAccessorial()

      End If

    Catch excep As Exception
      ShowErrorMsg(excep, False)
    Finally
      objRateProfiles = Nothing
      ' Runs after success, failure, a missing permission or a No answer alike.
      UpdateUI()
    End Try

  End Sub

End Class
