' Rates one freight bill (load invoice) and lists the resulting carrier rates and their charges,
' so the user can pick one to send back to the calling form. RateShopLoadInvoice finds the invoice
' row. A "Charge" invoice is re-rated locally on a copy of the load. Any other invoice is sent to
' the routing service for alternatives. Both paths fill mobjDSContactServices with a
' ShipmentContactServices table and a ShipmentContactServiceCharges table, linked by RowNumber.
' DisplayContactServices binds the rates list, a selection change shows the matching charges, and
' activating a rate (or clicking the link) pushes the charges and contact IDs to ReturnForm.
Option Compare Text
Option Explicit On

Public Class frmLoadRateComparison
    Inherits frmTFBase

    ''' <summary>
    ''' Disposed and cleared in OnClosed.
    ''' </summary>
    Dim mobjDSRating As DataSet
    ''' <summary>
    ''' The invoice row being rated. The property can set it, but RateShopLoadInvoice overwrites it
    ''' with the row found in the caller's load dataset.
    ''' </summary>
    Dim mobjDRLoadInvoice As DataRow
    ''' <summary>
    ''' Rating results shared by the display and selection handlers. It stays Nothing until
    ''' RateShopLoadInvoice reaches the point of building or receiving it, which is why the
    ''' selection handler checks for Nothing.
    ''' </summary>
    Dim mobjDSContactServices As DataSet

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

#End Region

    ''' <summary>
    ''' Base form setup runs first, then both lists get their columns, so they have headers even
    ''' before any rating runs.
    ''' </summary>
    Private Sub InitializeForm()

        TFInitializeForm()

        SetupColumnHeaders("tflvwRates")
        SetupColumnHeaders("tflvwCharges")

    End Sub

    Public WriteOnly Property LoadInvoice() As DataRow
        Set(ByVal Value As DataRow)
            mobjDRLoadInvoice = Value
        End Set
    End Property

    ''' <summary>
    ''' Entry point the caller must use before the lists show anything. objLoad is the caller's own
    ''' load: the linehaul path changes its current invoice, while the Charge path works on a copy.
    ''' Any failure is rethrown to the caller after the cursor is restored.
    ''' </summary>
    Public Sub RateShopLoadInvoice(ByRef objLoad As BridaLin.ClientObjects.clsLoad, ByVal intLoadInvoiceScreenID As Integer)

        Dim objRouting As BridaLin.IShipmentRouting
        Dim objLoadNew As BridaLin.ClientObjects.clsLoad
        Dim objLoadInvoiceFilterToIgnoreAccessorials As BridaLin.clsQueryFilter
        Dim astrOtherFilters() As String
        Dim aobjLoadInvoiceFilters As New ArrayList
        Dim aobjFilterValue() As Object
        Dim aobjLoadInvoiceFiltersToIgnore() As Object
        Dim aobjLoadInvoiceFiltersToIgnoreStrings() As String
        Dim dr As DataRow
        Dim dr2 As DataRow
        Dim strMethodOfPayment As String
        Dim objObjectActivatorNew As BridaLin.ClientObjects.clsObjectActivator
        Dim dsLoadCopy As DataSet
        Dim dt As DataTable

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Rows.Find searches by the table's primary key, so LoadInvoices must be keyed on
            ' LoadInvoiceScreenID; an unmatched ID returns Nothing and raises the error below.
            mobjDRLoadInvoice = objLoad.LoadDataSet.Tables("LoadInvoices").Rows.Find(intLoadInvoiceScreenID)

            If mobjDRLoadInvoice Is Nothing Then
                Throw New Exception("Could not find freight bill in underlying dataset.")
            End If

            '*****************************************************************************************************************************
            'Rate the Onwards load.
            '*****************************************************************************************************************************
            objRouting = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IShipmentRouting,BridaLin")), BridaLin.IShipmentRouting)

            ' Option Compare Text makes this test case-insensitive. Every other type value goes to
            ' the linehaul branch.
            If mobjDRLoadInvoice("LoadInvoiceType") = "Charge" Then

                '*****************************************************************************************************************************
                'Rate a Charge load invoice.
                '*****************************************************************************************************************************
                objLoadNew = New BridaLin.ClientObjects.clsLoad(pRequestSettings, pobjRemotingHelper.ObjectActivator, pobjUser.UserInfo, False, False)
                ' The dataset is copied so the charge deletions and re-rating below never alter
                ' the caller's load.
                objLoadNew.SetLoadDataSet(objLoad.LoadDataSet.Copy, True, 0, True, False)

                ' Select() returns a snapshot array, so deleting rows inside the loop does not
                ' change the collection being enumerated.
                For Each dr2 In objLoadNew.LoadDataSet.Tables("LoadInvoiceCharges").Select()

                    If dr2("LoadInvoiceScreenID") = intLoadInvoiceScreenID Then dr2.Delete()

                Next

                ' Committing the deletions removes those rows entirely. The later loop over Rows
                ' would otherwise meet deleted rows, whose fields cannot be read.
                objLoadNew.LoadDataSet.AcceptChanges()

                ' Totals are recomputed without the old charges before the invoice is rated again.
                objLoadNew.SyncLoadTotals(False)

                ' A False result from rating ends this path with the "Could not rate" exception,
                ' and no results are shown.
                If objLoadNew.RateLoadInvoice(CType(mobjDRLoadInvoice("LoadInvoiceScreenID"), Int32)) = True Then

                    ' Builds by hand the same two-table shape the routing service returns, so the
                    ' display and selection code work the same for both invoice types.
                    mobjDSContactServices = New DataSet("ShipmentContactServicesSet")
                    mobjDSContactServices.Tables.Add(New DataTable("ShipmentContactServices"))
                    With mobjDSContactServices.Tables("ShipmentContactServices")
                        ' dr2 is reused here to hold the re-rated invoice row from the copied
                        ' dataset, which supplies the agent and amount.
                        dr2 = objLoadNew.LoadDataSet.Tables("LoadInvoices").Rows.Find(CType(mobjDRLoadInvoice("LoadInvoiceScreenID"), Int32))
                        .Columns.Add(New DataColumn("RowNumber", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("ContactID", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("ContactServiceID", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("ContactName", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("ServiceDescription", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("ServiceGuideDirectOrIndirect", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("ServiceGuideTransitDays", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("CarrierRateProfileDescription", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("CarrierNetRate", Type.GetType("System.Decimal")))

                        ' Only one rate row exists on this path. It always gets RowNumber 1, fixed
                        ' placeholders for direction ("N/A") and transit days (0), and the agent
                        ' on the invoice as its carrier.
                        dr = .NewRow()
                        dr("ContactID") = dr2("AgentContactID")
                        dr("ContactServiceID") = dr2("AgentContactServiceID")
                        dr("ContactName") = dr2("AgentContactName")
                        dr("ServiceDescription") = dr2("ServiceDescription")
                        dr("ServiceGuideDirectOrIndirect") = "N/A"
                        dr("ServiceGuideTransitDays") = 0
                        dr("CarrierRateProfileDescription") = objLoadNew.CurrentLoadInvoice.RateProfileDescription
                        objLoadNew.SyncLoadTotals(False)
                        ' A null invoice amount shows as a net rate of 0.
                        dr("CarrierNetRate") = Nz(dr2("LoadInvoiceAmount"), 0)
                        dr("RowNumber") = 1
                        .Rows.Add(dr)
                    End With

                    mobjDSContactServices.Tables.Add(New DataTable("ShipmentContactServiceCharges"))
                    With mobjDSContactServices.Tables("ShipmentContactServiceCharges")
                        .Columns.Add(New DataColumn("RowNumber", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("ChargeID", Type.GetType("System.Int32")))
                        .Columns.Add(New DataColumn("ChargeCode", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("ChargeDescription", Type.GetType("System.String")))
                        .Columns.Add(New DataColumn("ChargeAmount", Type.GetType("System.Decimal")))
                        .Columns.Add("ChargeType", Type.GetType("System.String"))
                        .Columns.Add("ChargeUnits", Type.GetType("System.String"))
                        .Columns.Add("ChargeUnitQuantity", Type.GetType("System.Decimal"))
                        .Columns.Add("UnitCharge", Type.GetType("System.Decimal"))
                        .Columns.Add("ChargeComments", Type.GetType("System.String"))

                        ' After the rating, the copy holds the invoice's newly computed charges.
                        ' Each one is tagged RowNumber 1 so it links to the single rate row above.
                        For Each dr2 In objLoadNew.LoadDataSet.Tables("LoadInvoiceCharges").Rows

                            If dr2("LoadInvoiceScreenID") = intLoadInvoiceScreenID Then

                                dr = .NewRow()

                                dr("RowNumber") = 1
                                dr("ChargeID") = dr2("ChargeID")
                                dr("ChargeCode") = dr2("ChargeCode")
                                dr("ChargeDescription") = dr2("ChargeDescription")
                                dr("ChargeAmount") = dr2("ChargeAmount")
                                dr("ChargeType") = dr2("ChargeType")
                                dr("ChargeUnits") = dr2("ChargeUnits")
                                dr("ChargeUnitQuantity") = dr2("ChargeUnitQuantity")
                                dr("UnitCharge") = dr2("UnitCharge")
                                dr("ChargeComments") = dr2("ChargeComments")

                                .Rows.Add(dr)

                            End If
                        Next
                    End With
                Else
                    Throw New Exception("Could not rate freight bill.")
                End If

            Else

                '*****************************************************************************************************************************
                'Rate a Linehaul load invoice.
                '*****************************************************************************************************************************
                objLoad.SetCurrentLoadInvoice(intLoadInvoiceScreenID)

                ' The invoice's accessorials go to the routing call as extra filters.
                astrOtherFilters = objLoad.CurrentLoadInvoice.Accessorials

                'Only Select Carrier Rate Profiles.
                objLoadInvoiceFilterToIgnoreAccessorials = New BridaLin.clsQueryFilter
                ' The first filter limits candidate rates to the invoice's agent contact code.
                With objLoadInvoiceFilterToIgnoreAccessorials
                    .QueryFilterCategory = ""
                    .ColumnName = "ContactCode"
                    .Operator = "="
                    ReDim aobjFilterValue(0)
                    aobjFilterValue(0) = mobjDRLoadInvoice("AgentContactCode").ToString
                    .Value = aobjFilterValue
                    .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                End With
                aobjLoadInvoiceFilters.Add(objLoadInvoiceFilterToIgnoreAccessorials)

                strMethodOfPayment = objLoad.CurrentLoadInvoice.CustomerMethodOfPayment.Trim
                ' A blank method of payment adds no second filter, so the filter list always has
                ' one or two entries.
                If strMethodOfPayment <> "" Then
                    'Only pick rows that match the method of payment as well.
                    objLoadInvoiceFilterToIgnoreAccessorials = New BridaLin.clsQueryFilter
                    With objLoadInvoiceFilterToIgnoreAccessorials
                        .QueryFilterCategory = ""
                        .ColumnName = "AlternateRatesMethodOfPayment"
                        .Operator = "="
                        ReDim aobjFilterValue(0)
                        aobjFilterValue(0) = strMethodOfPayment
                        .Value = aobjFilterValue
                        .ColumnDataType = BridaLin.clsQueryFilter.FilterDataType.fdtText
                    End With
                    aobjLoadInvoiceFilters.Add(objLoadInvoiceFilterToIgnoreAccessorials)
                End If

                ' The list holds at least the contact-code filter, so the upper bound here is
                ' never negative.
                ReDim aobjLoadInvoiceFiltersToIgnore(aobjLoadInvoiceFilters.Count - 1)
                ReDim aobjLoadInvoiceFiltersToIgnoreStrings(aobjLoadInvoiceFilters.Count - 1)

                For i As Integer = 0 To aobjLoadInvoiceFilters.Count - 1
                    objLoadInvoiceFilterToIgnoreAccessorials = CType(aobjLoadInvoiceFilters(i), BridaLin.clsQueryFilter)
                    ' Each filter is serialized with GetXML, because the routing call takes the
                    ' filters as strings.
                    aobjLoadInvoiceFiltersToIgnoreStrings(i) = objLoadInvoiceFilterToIgnoreAccessorials.GetXML
                Next

                ' The returned dataset replaces any earlier results. The display code expects it
                ' to contain the ShipmentContactServices and ShipmentContactServiceCharges tables.
                mobjDSContactServices = objRouting.RouteLoadInvoice( _
                    pRequestSettings, _
                    pobjUser.CompanyID, pobjUser.SubscriberID, _
                    objLoad.LoadDataSet, _
                    intLoadInvoiceScreenID, _
                    aobjLoadInvoiceFiltersToIgnoreStrings, _
                    True, True, False, False, True, _
                    objLoad.CurrentLoadInvoice.PPDBillToContactID, _
                    objLoad.CurrentLoadInvoice.COLBillToContactID, _
                    objLoad.CurrentLoadInvoice.ThirdPartyBillToContactID, _
                    objLoad.CurrentLoadInvoice.CustomerBillToContactID, 0, 0, 0, _
                    objLoad.CurrentLoadInvoice.BillAsContactID, _
                    astrOtherFilters, _
                    pobjUser.UserName, 0, True, False, False)

            End If

            ' Both branches reach here only on success, since each failure above throws first.
            DisplayContactServices()

        Catch objException As System.Exception

            Throw objException

        Finally

            ' Runs on success and failure alike, so the wait cursor never stays on.
            System.Windows.Forms.Cursor.Current = Cursors.Default

            objRouting = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds both lists' headers and binds the rates table, keyed by RowNumber. If there is at
    ''' least one rate, the first one is picked; with no rates nothing is selected and the charges
    ''' list stays empty. Errors are shown to the user rather than thrown.
    ''' </summary>
    Private Sub DisplayContactServices()

        Dim drRetVal() As DataRow

        Try

            SetupColumnHeaders("tflvwRates")
            SetupColumnHeaders("tflvwCharges")

            ' RowNumber is the key passed to the list; the charge lookups later match on that same
            ' value.
            tflvwRates.SetDataTable(mobjDSContactServices.Tables("ShipmentContactServices"), New String() {"RowNumber"})

            If tflvwRates.Items.Count > 0 Then
                tflvwRates.PickItem(0)
            End If

        Catch objException As System.Exception

            basErrorHandler.ShowErrorMsg(objException, False)

        End Try

    End Sub

    ''' <summary>
    ''' Clears and re-adds the charge columns, then fills them only when exactly one rate is
    ''' selected, so zero or several selections leave the list empty.
    ''' </summary>
    Private Sub DisplayContactServiceCharges()

        Dim drContactService As DataRow
        Dim drContactServiceCharges() As DataRow

        Try

            With tflvwCharges
                .TFClear()
                .TFAddColumn("ChargeCode", "Code", 100, HorizontalAlignment.Center, "")
                .TFAddColumn("ChargeDescription", "Desc", 200, HorizontalAlignment.Center, "")
                .TFAddColumn("ChargeAmount", "Amount", 100, HorizontalAlignment.Center, "Currency")

                If tflvwRates.SelectedItems.Count = 1 Then

                    ' The item's Tag is the key GetItem uses to return the bound DataRow for the
                    ' selected rate.
                    drContactService = tflvwRates.GetItem(CType(tflvwRates.SelectedItems(0).Tag, String))

                    ' The charges are filtered by the selected rate's RowNumber. For example, a
                    ' Charge invoice's single rate has RowNumber 1, so "RowNumber=1" returns all
                    ' of its charges.
                    drContactServiceCharges = mobjDSContactServices.Tables("ShipmentContactServiceCharges").Select("RowNumber=" & drContactService("RowNumber").ToString)

                    ' Charges are keyed by ChargeID within the list.
                    tflvwCharges.SetDataTable(drContactServiceCharges, New String() {"ChargeID"})

                End If

            End With

        Catch objException As System.Exception

            basErrorHandler.ShowErrorMsg(objException, False)

        End Try

    End Sub

    ''' <summary>
    ''' Sets up the columns for one list by name. Names other than the two handled here are ignored.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListview As String)


        Select Case strListview

            Case "tflvwRates"
                With tflvwRates
                    .TFClear()
                    .TFAddColumn("ContactName", "Carrier", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ServiceDescription", "Service", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("ServiceGuideDirectOrIndirect", "Dir./Ind.", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("ServiceGuideTransitDays", "Est. Days", 80, HorizontalAlignment.Center, "")
                    .TFAddColumn("CarrierRateProfileDescription", "Profile", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("CarrierNetRate", "Net", 75, HorizontalAlignment.Center, "Currency")
                End With

            Case "tflvwCharges"
                With tflvwCharges
                    .TFClear()
                    .TFAddColumn("ChargeCode", "Code", 100, HorizontalAlignment.Center, "")
                    .TFAddColumn("ChargeDescription", "Desc", 200, HorizontalAlignment.Center, "")
                    .TFAddColumn("ChargeAmount", "Amount", 100, HorizontalAlignment.Center, "Currency")
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Releases the rating dataset before the base close handling runs.
    ''' </summary>
    Protected Overloads Overrides Sub OnClosed(ByVal e As EventArgs)

        If Not mobjDSRating Is Nothing Then
            mobjDSRating.Dispose()
        End If

        mobjDSRating = Nothing

        MyBase.OnClosed(e)

    End Sub

    ''' <summary>
    ''' Stretches the lists, charge frame and link to the client width. Vertically, it stacks the
    ''' rates list, charge frame and link with 5-pixel gaps. Resize errors are ignored.
    ''' </summary>
    Protected Overloads Overrides Sub OnResize(ByVal e As EventArgs)

        Try

            MyBase.OnResize(e)

            ' Widths are only recalculated while the form is at least its minimum width; the link
            ' is kept 8 pixels from the right edge.
            If ResizeFormWidth >= Me.MinimumSize.Width Then

                tflvwRates.Width = Me.ClientRectangle.Width - (tflvwRates.Left * 2)
                fraCharges.Width = Me.ClientRectangle.Width - (fraCharges.Left * 2)
                tflvwCharges.Width = fraCharges.Width - (tflvwCharges.Left * 2)
                lnkSelect.Left = Me.ClientRectangle.Width - lnkSelect.Width - 8

            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then

                ' Whatever height the frame and link do not need goes to the rates list. For
                ' example, with client height 400, rates top 10, link height 20 and frame height
                ' 150: 400-5-20-5-150-5-10 = 205. The frame then starts at 220 and the link at
                ' 375, ending 5 pixels above the bottom.
                tflvwRates.Height = Me.ClientRectangle.Height - 5 - lnkSelect.Height - 5 - fraCharges.Height - 5 - tflvwRates.Top
                fraCharges.Top = tflvwRates.Top + tflvwRates.Height + 5
                lnkSelect.Top = fraCharges.Top + fraCharges.Height + 5
                ' The inner charges list fills the frame below its own top offset, with an 8-pixel
                ' margin.
                tflvwCharges.Height = fraCharges.Height - tflvwCharges.Top - 8

            End If

        Catch objException As System.Exception
        End Try


    End Sub

    ''' <summary>
    ''' The selection can change before rating has produced any results, so the charges list is
    ''' simply cleared in that case.
    ''' </summary>
    Private Sub tflvwRates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRates.SelectedIndexChanged

        If mobjDSContactServices Is Nothing Then
            tflvwCharges.Items.Clear()
            Exit Sub
        End If
        DisplayContactServiceCharges()

    End Sub

    ''' <summary>
    ''' Hands the chosen rate back. It takes the rate's contact and service IDs and the charge rows
    ''' that share its RowNumber, and passes them to ReturnForm. Only a quote, load invoice or new
    ''' load wizard form receives them; for any other ReturnForm nothing is sent and DialogResult
    ''' stays unset. Errors appear as messages to the user.
    ''' </summary>
    Private Sub tflvwRates_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwRates.ItemActivate

        Dim drContactService As DataRow
        Dim adrContactServiceCharge() As DataRow
        Dim intRowNumber As Integer
        Dim intContactID As Integer
        Dim intContactServiceID As Integer

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Zero or several selected rates are reported to the user through the error message
            ' below.
            If tflvwRates.SelectedItems.Count <> 1 Then
                Throw New Exception("Please select a rate.")
            End If

            drContactService = tflvwRates.GetItem(CType(tflvwRates.SelectedItems(0).Tag, String))

            intRowNumber = CType(drContactService("RowNumber"), Integer)

            ' The variable first holds the rate row itself; it is reused for the charge rows
            ' further down.
            adrContactServiceCharge = mobjDSContactServices.Tables("ShipmentContactServices").Select("RowNumber=" + intRowNumber.ToString)

            If adrContactServiceCharge.Length = 0 Then
                Throw New Exception("Could not find contact service in underlying dataset.")
            End If

            intContactID = CType(adrContactServiceCharge(0)("ContactID"), Integer)

            intContactServiceID = CType(adrContactServiceCharge(0)("ContactServiceID"), Integer)

            ' A rate without charges cannot be returned, so the user is told instead.
            adrContactServiceCharge = mobjDSContactServices.Tables("ShipmentContactServiceCharges").Select("RowNumber=" + intRowNumber.ToString)

            If adrContactServiceCharge.Length = 0 Then
                Throw New Exception("The selected rate has no charges.")
            End If

            If TypeOf ReturnForm Is frmQuote Then
                CType(ReturnForm, frmQuote).SetRatingInformation(adrContactServiceCharge, intContactID, intContactServiceID)
                ' Setting DialogResult to OK closes the form when it is shown modally.
                Me.DialogResult = DialogResult.OK
            ElseIf TypeOf ReturnForm Is frmLoadInvoice Then
                CType(ReturnForm, frmLoadInvoice).SetRatingInformation(adrContactServiceCharge, intContactID, intContactServiceID)
                Me.DialogResult = DialogResult.OK
            ElseIf TypeOf ReturnForm Is frmNewLoadWizard Then
                CType(ReturnForm, frmNewLoadWizard).SetRatingInformation(adrContactServiceCharge, intContactID, intContactServiceID)
                Me.DialogResult = DialogResult.OK
            End If

        Catch objException As System.Exception

            basErrorHandler.ShowErrorMsg(objException, False)

        Finally

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Sends the link click through the same path as activating a rate. With nothing selected, the
    ''' click does nothing and shows no message.
    ''' </summary>
    Private Sub lnkSelect_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSelect.LinkClicked

        If tflvwRates.SelectedItems.Count > 0 Then
            tflvwRates_ItemActivate(tflvwRates, New EventArgs())
        End If

    End Sub

End Class
