' Loads one load order into this form from a DataRow and its owning load, then sets the form's
' edit state from that data. The method saves and raises the Populating flag and stores the row,
' the load and their IDs in module fields. It copies the row's columns into the controls and
' builds the pickup and dropoff text blocks. It binds the grid to a private copy of the order's
' item rows, works out read-only status, and ticks the accessorial boxes. The Finally block
' restores Populating and refreshes the UI. Option Compare Text makes every string comparison here
' case-insensitive, so "metric" matches "Metric" and "i" matches "I".
Option Compare Text

Imports System.Windows.Forms
Imports BridaLin
Imports BridaLin.ClientObjects

Partial Public Class frmLoadOrder
    Inherits frmTFBase

    ''' <summary>
    ''' Both arguments are kept in mobjDRLoadOrder and mobjLoad for the rest of the form.
    ''' LoadOrderScreenID and LoadOrderID are cast directly, so a null in either makes CType throw
    ''' and the Catch rethrows it.
    ''' </summary>
    Public Sub SetOrderDataRow(ByRef objDR As DataRow, ByRef objLoad As BridaLin.ClientObjects.clsLoad)

        'Displays the current load order given the data row
        Dim bIsPopulating As Boolean
        Dim objItem As basStringUtils.ComboItem

        Try
            ' The caller's Populating value is saved and put back in Finally, so a call made
            ' during an outer fill does not end that fill's state early.
            bIsPopulating = Populating()
            Populating() = True

            mbStandalone = False

            ' Starts editable so the grid permissions set below begin open; the real read-only
            ' state is decided only after the grid is bound.
            IsReadOnly = False

            mobjDRLoadOrder = objDR
            mobjLoad = objLoad
            mintLoadOrderScreenID = CType(mobjDRLoadOrder.Item("LoadOrderScreenID"), Integer)
            mintLoadOrderID = CType(mobjDRLoadOrder.Item("LoadOrderID"), Integer)
            ' LoadID may be null; 0 is the fallback given to basMain.Nz.
            mintLoadID = CType(basMain.Nz(mobjDRLoadOrder.Item("LoadID"), 0), Integer)

            'Set distance label based on Contact's system of measurement
            If basMain.Nz(mobjLoad.LoadDataSet.Tables(0).Rows(0).Item("SystemOfMeasurement")) = "Metric" Then
                ' The measurement system comes from the first row of the load data set's first
                ' table; any value other than Metric, including empty, gets the imperial labels.
                lnkDistance.Text = "Distance (Km):"
                lblTotalLength.Text = "Total Length (m):"
            Else
                lnkDistance.Text = "Mileage:"
                lblTotalLength.Text = "Total Length (ft):"
            End If

            With mobjDRLoadOrder
                If .Item("ImportExportDomestic").ToString = "I" Then
                    optImport.Checked = True
                ElseIf .Item("ImportExportDomestic").ToString = "E" Then
                    optExport.Checked = True
                Else
                    optDomestic.Checked = True
                End If

                txtOrderNumber.Text = basMain.Nz(.Item("OrderNumber"))
                txtReferenceNumber.Text = basMain.Nz(.Item("ReferenceNumber"))

                cboLoadOrderReadyStatus.Text = .Item("LoadOrderReadyStatus").ToString
                ' Scans the combo for the ComboItem whose ID equals EquipmentTypeID, with null
                ' compared as 0; if nothing matches, the current selection is left as it was.
                For Each objItem In cboEquipmentType.Items
                    If objItem.ID = basMain.Nz(.Item("EquipmentTypeID"), 0) Then
                        cboEquipmentType.SelectedItem = objItem
                        Exit For
                    End If
                Next

                txtLoadOrderStatus.Text = basMain.Nz(.Item("LoadOrderStatus"))
                tfdecTotalLength.Value = CDec(basMain.Nz(.Item("TotalLength"), 0))
                tfdecMileage.Value = CDec(basMain.Nz(.Item("Mileage"), 0))

                ' The date columns are passed to IntValue as raw values, not through Nz, so a
                ' DBNull reaches the control unchanged.
                datPickupRequested.IntValue = .Item("PickupRequestedDateTimeBeginInt")
                timPickupRequestedBegin.Value = basMain.Nz(.Item("PickupRequestedDateTimeBeginTime"))
                timPickupRequestedEnd.Value = basMain.Nz(.Item("PickupRequestedDateTimeEndTime"))
                datDropoffRequested.IntValue = .Item("DropoffRequestedDateTimeBeginInt")
                timDropoffRequestedBegin.Value = basMain.Nz(.Item("DropoffRequestedDateTimeBeginTime"))
                timDropoffRequestedEnd.Value = basMain.Nz(.Item("DropoffRequestedDateTimeEndTime"))

                mintOrderContactID = CInt(basMain.Nz(.Item("OrderContactID"), 0))
                mstrOrderContactCode = basMain.Nz(.Item("OrderContactCode"))

                DisplayOrderContactInfo()
                DisplayOrderContactPersonInfo()

                txtSpecialInstructions.Text = basMain.Nz(.Item("SpecialInstructions"))

                txtOrderSourceDescription.Text = basMain.Nz(.Item("OrderSourceDescription"))

                'Need to build string for Pickup Address from separate fields and instructions
                txtPickupRequestedAddress.Text = basMain.Nz(.Item("PickupRequestedAddress"))

                'Get the associated contact data - Pickup
                Dim strContactPerson As String

                ' Each address box is built as address, then contact person, then an "INSTR: "
                ' line. A line break goes in only when text already exists, so an empty address
                ' with contact "X" gives just "X", with no leading blank line.
                strContactPerson = GetContactPersonString("Pickup")

                If strContactPerson <> "" Then
                    If txtPickupRequestedAddress.Text <> "" Then
                        txtPickupRequestedAddress.Text &= vbCrLf
                    End If
                    txtPickupRequestedAddress.Text &= strContactPerson
                End If

                'Get the associated pickup instruction
                If .Item("PickupInstructions").ToString <> "" Then
                    If txtPickupRequestedAddress.Text <> "" Then
                        txtPickupRequestedAddress.Text &= vbCrLf
                    End If
                    txtPickupRequestedAddress.Text &= "INSTR: " & .Item("PickupInstructions").ToString
                End If

                ' Dropoff text is built the same way as pickup: address, contact line, then
                ' instructions.
                txtDropoffRequestedAddress.Text = basMain.Nz(.Item("DropoffRequestedAddress"))

                'Get the associated contact data - Delivery
                strContactPerson = GetContactPersonString("Dropoff")

                If strContactPerson <> "" Then
                    If txtDropoffRequestedAddress.Text <> "" Then
                        txtDropoffRequestedAddress.Text &= vbCrLf
                    End If
                    txtDropoffRequestedAddress.Text &= strContactPerson
                End If

                'Get the associated delivery instruction
                If .Item("DropoffInstructions").ToString <> "" Then
                    If txtDropoffRequestedAddress.Text <> "" Then
                        txtDropoffRequestedAddress.Text &= vbCrLf
                    End If
                    txtDropoffRequestedAddress.Text &= "INSTR: " & .Item("DropoffInstructions").ToString
                End If

                tfdecProductChargeAmount.Value = CDec(basMain.Nz(.Item("ProductChargeAmount"), 0))
                tfdecProductCostAmount.Value = CDec(basMain.Nz(.Item("ProductCostAmount"), 0))

                tfdecFreightValue.Value = CDec(basMain.Nz(.Item("FreightValue"), 0))
                tfdecFreightAllowance.Value = CDec(basMain.Nz(.Item("FreightAllowance"), 0))

                ' Only COL and 3P pick their options; any other value, including empty, falls back
                ' to PPD.
                If .Item("MethodOfPayment").ToString = "COL" Then
                    optCOL.Checked = True
                ElseIf .Item("MethodOfPayment").ToString = "3P" Then
                    opt3P.Checked = True
                Else
                    optPPD.Checked = True
                End If

                BillToContactID = CType(basMain.Nz(.Item("BillToContactID"), 0), Integer)

            End With

            ' Called again after the With block, once BillToContactID has been set as well.
            DisplayOrderContactInfo()

            'Bind the dataview to the grid.
            Dim objDT As DataTable
            Dim objDRItem As DataRow, objDV As DataView

            'Need to clone the structure of the LoadOrderItems table
            'Then copy the LoadOrderItems that are associated with this
            'LoadOrder into the new table and bind the dataGrid to a DataView
            'over it. This way, he are not filtering out the new items that
            'are being added to this grid and have not been associate with
            'a specific LoadOrder until after the Items DT's RowChanged event fires.
            objDT = mobjLoad.LoadDataSet.Tables("LoadOrderItems").Clone
            ' Clone copies only the table's schema, so the grid works on copies of this order's
            ' child rows found through the LoadOrdersToLoadOrderItems relation, not on the load
            ' data set's own rows.
            For Each objDRItem In mobjDRLoadOrder.GetChildRows("LoadOrdersToLoadOrderItems")
                objDT.Rows.Add(objDRItem.ItemArray)
            Next
            ' Accepting marks the copied rows Unchanged, so the copy does not look like newly
            ' added items.
            objDT.AcceptChanges()

            objDV = New DataView(objDT)
            dgvItems.DataSource = objDV

            SetupTableStyle("")

            SetDefaultOrderContactProperties(False)

            'Add handlers for when items are added or removed from the grid
            AddHandler CType(dgvItems.DataSource, DataView).Table.RowChanged, AddressOf Items_RowChanged
            ' Both handlers are attached only after the rows are copied and accepted, so filling
            ' the table raises neither. Deletions go to the same Items_RowChanged handler as
            ' changes.
            AddHandler CType(dgvItems.DataSource, DataView).Table.RowDeleting, AddressOf Items_RowChanged

            'Make sure the total length get's updated
            mobjLoad.SyncLoadTotals(False)

            ' IsReadOnly is still False here, so the grid opens fully editable; these settings are
            ' applied again after the read-only check below.
            CType(dgvItems.DataSource, DataView).AllowNew = Not IsReadOnly()
            CType(dgvItems.DataSource, DataView).AllowEdit = Not IsReadOnly()
            CType(dgvItems.DataSource, DataView).AllowDelete = Not IsReadOnly()

            CalculateTotals(0, 0, 0D, 0D, 0D)

            'If this order is canceled, then set to read-only or
            'If the Load Order Items has been invoiced then set to read-only
            If (Not IsReadOnly()) Then
                ' Rows.Find uses the LoadOrders primary key, and the status check runs only when
                ' this screen ID is present in that table.
                If mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(mobjDRLoadOrder.Item("LoadOrderScreenID")) IsNot Nothing Then
                    ' GetRowReadOnlyStatus returns a string; any non-empty result makes the order
                    ' read-only.
                    MyBase.IsReadOnly = (clsDataFunctions.GetRowReadOnlyStatus(mobjLoad.LoadDataSet, CType(mobjDRLoadOrder.Item("LoadOrderScreenID"), Integer), "LoadOrder", pobjUser.UserInfo) <> "")
                End If
            End If

            'Handle locking the datagrid when order is read-only
            CType(dgvItems.DataSource, DataView).AllowDelete = Not IsReadOnly()
            ' Applies the final read-only state to the grid, locking add, edit and delete
            ' together.
            CType(dgvItems.DataSource, DataView).AllowEdit = Not IsReadOnly()
            CType(dgvItems.DataSource, DataView).AllowNew = Not IsReadOnly()

            SetScreenCaption()

            'Setup accessorials
            Dim objDTLoadOrderAccessorials As DataTable
            objDTLoadOrderAccessorials = mobjLoad.LoadDataSet.Tables("LoadOrderAccessorials")

            ' A box is ticked only when exactly one accessorial row matches this screen ID and
            ' charge code. Zero rows, or two or more, leave it unticked. The integer ID is
            ' concatenated straight into the Select filter.
            chkAPD.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='APD'").Length = 1
            chkMNC.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='MNC'").Length = 1
            chkAPT.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='APT'").Length = 1
            chkLFT.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='LFT'").Length = 1
            chkLGP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='LGP'").Length = 1
            chkIPU.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='IPU'").Length = 1
            chkIDL.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='IDL'").Length = 1
            chkRES.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='RES'").Length = 1
            chkREP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='REP'").Length = 1
            chkHAZ.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='HAZ'").Length = 1
            chkCSP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='CSP'").Length = 1
            chkCSD.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='CSD'").Length = 1
            chkLAP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='LAP'").Length = 1
            chkLAD.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='LAD'").Length = 1
            chkTSP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='TSP'").Length = 1
            chkTSD.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='TSD'").Length = 1
            chkAPP.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='APP'").Length = 1
            chkPSH.Checked = objDTLoadOrderAccessorials.Select("LoadOrderScreenID=" & mintLoadOrderScreenID & " AND ChargeCode='PSH'").Length = 1
            ' Drops the local reference once all the checkboxes are set.
            objDTLoadOrderAccessorials = Nothing

            'Check to see if Load Order is canceled
            If CType(basMain.Nz(mobjDRLoadOrder.Item("LoadOrderStatusID"), 0), Integer) = clsTFEnums.LoadOrderStatusID.Canceled Then
                ' A canceled order offers to re-open; any other status ID, including a null read
                ' as 0, is treated as open.
                lnkToggleLoadOrderCanceled.Text = "Re-Open Order"
            Else
                'Load Order is Open
                If mintQuoteID = 0 Then
                    lnkToggleLoadOrderCanceled.Text = "Cancel Order"
                Else
                    ' The doubled ampersand shows as a single "&" in the link text; this wording
                    ' appears only when the order has a non-zero mintQuoteID.
                    lnkToggleLoadOrderCanceled.Text = "Cancel Order && Quote"
                End If

            End If

            'Check to see if this order has a duplicate order number
            CheckForDuplicateOrderNumber()

            ' Cleared last so the values loaded above do not count as unsaved changes.
            AddNew = False
            Modified = False
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure: it restores the caller's Populating value, refreshes
            ' the UI, and calls OnResize as if the form had been resized.
            objItem = Nothing
            Populating() = bIsPopulating
            UpdateUI()
            OnResize(New System.EventArgs)
        End Try
    End Sub

End Class
