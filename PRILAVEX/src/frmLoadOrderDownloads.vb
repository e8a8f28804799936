' Searches order shipping downloads through the remoted ISystemIntegration service, lists the
' results, and opens a selected row in frmLoadOrderDownload. The constructor calls InitializeForm,
' which sizes the form and builds the list columns. Clicking lnkFind rebuilds the columns, runs
' the query with the filter fields and reloads the list. Activating a row opens the detail form,
' either as an MDI child or as a modal dialog when ReturnForm is set. Option Compare Text makes
' string comparisons, such as the ContactID context check, case-insensitive.
Option Compare Text
Imports BridaLin
Partial Public Class frmLoadOrderDownloads
    Inherits frmTFBase

    Private mintLoadID As Integer
    Private mstrContactContext As String
    Private mintOrderContactID As Integer

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Runs after InitializeComponent because InitializeForm sets properties on the
        ' designer-created controls.
        Call InitializeForm()
    End Sub

    Public Property LoadID() As Integer
        Get
            LoadID = mintLoadID
        End Get
        Set(ByVal Value As Integer)
            mintLoadID = Value
        End Set
    End Property


    ''' <summary>
    ''' TFClear comes first so that calling this before every search replaces the columns instead of
    ''' adding them a second time.
    ''' </summary>
    Private Sub SetupColumnHeaders()

        With tflvwOrders
            .TFClear()

            'Misc
            .TFAddColumn("OrderNumber", "Order Number", 100, HorizontalAlignment.Left)
            .TFAddColumn("OrderContactName", "Ordered By", 100, HorizontalAlignment.Left)

            'Bill To
            .TFAddColumn("BillToCompany", "Bill To Company", 100, HorizontalAlignment.Left)
            .TFAddColumn("BillToName", "Bill To Name", 100, HorizontalAlignment.Left)

            'Shipper
            .TFAddColumn("ShipperCompany", "Shipper Company", 100, HorizontalAlignment.Left)
            .TFAddColumn("ShipperName", "Shipper Name", 100, HorizontalAlignment.Left)
            .TFAddColumn("ShipperAddress1", "Shipper Street", 100, HorizontalAlignment.Left)
            .TFAddColumn("ShipperCityState", "Shipper City", 100, HorizontalAlignment.Left)

            'Consignee 1
            .TFAddColumn("ConsigneeCompany", "Consignee Company", 100, HorizontalAlignment.Left)
            .TFAddColumn("ConsigneeName", "Consignee Name", 100, HorizontalAlignment.Left)
            .TFAddColumn("ConsigneeAddress1", "Consignee Street", 100, HorizontalAlignment.Left)
            .TFAddColumn("ConsigneeCityState", "Consignee City", 100, HorizontalAlignment.Left)

            'Totals
            .TFAddColumn("TotalPallets", "Pallets", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalPieces", "Pieces", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalWeight", "Actual Wt.", 80, HorizontalAlignment.Center, "Decimal(2)")

            'Dates
            .TFAddColumn("PickupRequestedFromDateTimeInt", "Pickup Date", 100, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("DeliveryRequestedDateTimeInt", "Dropoff Date", 100, HorizontalAlignment.Center, "TFDateInt")


        End With
    End Sub


    ''' <summary>
    ''' Queries the service with every filter field, then rebuilds the list. Any failure is reported
    ''' by ShowErrorMsg and the list keeps its earlier contents.
    ''' </summary>
    Private Sub lnkFind_LinkClicked(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dtLoadOrders As DataTable
        Dim pobjSystem As ISystemIntegration
        Dim SubscriberID As Integer

        Try
            Cursor.Current = Cursors.WaitCursor

            pobjSystem = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemIntegration,BridaLin"))

            ' Passes 0 when searching across the company and the user's subscriber ID otherwise.
            ' For example, with optSearchInCompany checked the value is 0.
            SubscriberID = CType(IIf(optSearchInCompany.Checked, 0, pobjUser.SubscriberID), Integer)
            ' Text filters are trimmed before they are sent. Only the first table of the returned
            ' set is used.
            dtLoadOrders = pobjSystem.FindOrderShippingDownloads(pRequestSettings, pobjUser.CompanyID, SubscriberID, Trim(txtOrderNumber.Text), chkOpenOnly.Checked, datPickupDateFrom.IntValue, datPickupDateTo.IntValue, datDueDateFrom.IntValue, datDueDateTo.IntValue, Trim(txtBillToName.Text), Trim(txtBillToState.Text), Trim(txtBillToCity.Text), Trim(txtBillToZip.Text), Trim(txtShipperName.Text), Trim(txtShipperState.Text), Trim(txtShipperCity.Text), Trim(txtShipperZip.Text), Trim(txtConsigneeName.Text), Trim(txtConsigneeState.Text), Trim(txtConsigneeCity.Text), Trim(txtConsigneeZip.Text)).Tables(0)
            With tflvwOrders
                Call SetupColumnHeaders()
                ' "OrderShippingID" is passed as the key column. OpenOrderShipping later reads the
                ' selected item's Tag as an integer order shipping ID.
                .SetDataTable(dtLoadOrders, "OrderShippingID")
                With .Items
                    ' The first row is selected and focused, and Modified is cleared, only when
                    ' the search returns rows.
                    If .Count > 0 Then
                        .Item(0).Selected = True
                        tflvwOrders.Focus()
                        Modified = False
                    End If
                End With
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            Cursor.Current = Cursors.Default
            ' The table is still Nothing if the service call threw, so this check keeps Finally
            ' from failing.
            If Not dtLoadOrders Is Nothing Then
                dtLoadOrders.Dispose()
            End If
            ' Runs whether the search succeeded or failed, so the controls reflect the final
            ' state.
            UpdateUI()
        End Try


    End Sub


    Private Sub InitializeForm()

        Try
            Me.Width = 632
            Me.Height = 464

            ' The fixed size is set before the shared base initialization runs.
            Call TFInitializeForm()


            Cursor.Current = Cursors.WaitCursor

            datPickupDateFrom.Height = 19
            datPickupDateTo.Height = 19
            datDueDateFrom.Height = 19
            datDueDateTo.Height = 19

            Call SetupColumnHeaders()

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Cleared in Finally so the form starts unmodified even if setup raised an error.
            Modified = False

            UpdateUI()

            Cursor.Current = Cursors.Default
        End Try

    End Sub


    Private Sub tflvwOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwOrders.ItemActivate
        Call OpenOrderShipping()
    End Sub

    Private Sub OpenOrderShipping()
        Dim intOrderShippingID As Integer
        Dim frmLoadOrder As frmLoadOrderDownload

        Try

            ' Throws when no row is selected. The Catch reports that through ShowErrorMsg.
            intOrderShippingID = CInt(tflvwOrders.SelectedItems(0).Tag)

            'Show the Order
            frmLoadOrder = New frmLoadOrderDownload
            frmLoadOrder.OrderShippingID = intOrderShippingID

            ' Without a ReturnForm the detail opens as a non-modal MDI child. Otherwise ReturnForm
            ' is handed on and the detail is shown modally. A Cancel result shows this form again,
            ' and any other result disposes it.
            If ReturnForm Is Nothing Then
                frmLoadOrder.MdiParent = pfrmMDIMain
                Call frmLoadOrder.Show()
            Else
                frmLoadOrder.ReturnForm = ReturnForm

                If frmLoadOrder.ShowDialog(pfrmMDIMain) = System.Windows.Forms.DialogResult.Cancel Then
                    Me.Show()
                Else
                    Me.Dispose()
                End If
            End If


        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        Try
            MyBase.OnResize(e)

            ' Example: with fraMain.Left = 8 and a client width of 600, the frame becomes 584
            ' wide. With tflvwOrders.Left = 8, the list becomes 568 wide, and lnkFind's right edge
            ' sits 8 pixels inside the list's right edge.
            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
                tflvwOrders.Width = fraMain.Width - (tflvwOrders.Left * 2)
                lnkFind.Left = (tflvwOrders.Left + tflvwOrders.Width) - lnkFind.Width - 8
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                ' The frame is kept 8 pixels above the client bottom, and the list 8 pixels inside
                ' the frame.
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
                tflvwOrders.Height = fraMain.Height - 8 - tflvwOrders.Top
            End If

        Catch ex As Exception
        End Try

    End Sub

    Public WriteOnly Property ContactID() As Integer
        Set(ByVal Value As Integer)
            ' Stores the value only under the "OrderContactID" context; other contexts discard it.
            If mstrContactContext = "OrderContactID" Then
                mintOrderContactID = Value
            End If
        End Set
    End Property

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cleared before the base handler runs, so closing proceeds with the form treated as
        ' unmodified.
        Modified = False

        MyBase.OnClosing(e)
    End Sub
End Class
