' Builds a row of toggle buttons for service modes, fills the equipment-type lists and the header
' labels from load data, and enables controls according to the screen mode. InitializeForm resets
' the routing state and creates one button-style RadioButton per service-mode row, whose Tag holds
' "ID\Description". Checking a button stores its ID in mintServiceModeID and calls
' PaintServiceModeButtons, which compares every button with the selected and recommended IDs.
' RefreshScreenFromDataSet copies the cost invoice and stop rows into labels while Populating is
' raised, so change handlers do not clear mbRoutingValid. Option Compare Text makes every string
' "=" in this file case-insensitive.
Option Compare Text

Imports BridaLin.ClientObjects.clsStringFunctions

Partial Public Class frmShipmentRouter
    Inherits frmTFBase

#Region " Public Properties & Variables "

#End Region
#Region " Private Constants "
#End Region
#Region " Private Variables "

#End Region
#Region " Methods "
    ''' <summary>
    ''' Raises Populating while it sets controls, so handlers fired by the setup do not treat it as
    ''' a user edit. The Finally block runs even on failure, so Populating is always cleared,
    ''' Modified is reset and UpdateUI runs.
    ''' </summary>
    Private Sub InitializeForm()
        Dim datData As DataSet
        Dim drData As DataRow
        Dim intLeft As Integer
        Dim radServiceMode As RadioButton

        Try

            ' Perform base processing.
            MyBase.TFInitializeForm()

            Populating = True
            CanCreateLoad = True
            CanViewCarrierInvoice = True

            ' Set defaults.
            mbRoutingValid = False
            ' Zero means no selected mode and no recommendation. PaintServiceModeButtons shows
            ' "Preferred" or "Warning!" only when the recommended ID is non-zero.
            mintServiceModeID = 0
            mintRecommendedServiceModeID = 0
            mstrRecommendedServiceModeDescription = ""
            mstrRecommendedServiceModeReason = ""
            mintRecommendedEquipmentTypeID = 0
            mstrRecommendedEquipmentTypeDescription = ""
            mstrRecommendedEquipmentTypeReason = ""
            lblEquipmentTypeWarning.Visible = False
            txtRecommendation.Text = ""
            txtRecommendationReason.Text = ""
            lblOrderNumber.Text = ""
            lblOrderContactName.Text = ""
            lblTotalActualWeight.Text = ""
            lblTotalCube.Text = ""
            lblTotalLength.Text = ""
            lblPickupRequestedLocation.Text = ""
            mbHasBeenRouted = False
            lblPickupRequestedDate.Text = ""
            lblDropoffRequestedLocation.Text = ""
            lblDropoffRequestedDate.Text = ""
            mintLoadOrderID = 0
            mintLoadOrderScreenID = 0
            mobjLoad = Nothing
            mobjQuote = Nothing
            mbBidsPopulated = False
            mbDistributionListsPopulated = False

            ctlBids.IsRouter = True

            ' Load service modes.
            datData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetServiceModes(pRequestSettings)
            ' Buttons sit in a single row at y 0, left to right, with a 1-pixel gap. The second
            ' button starts at MODEBUTTON_WIDTH + 1, the third at twice that.
            intLeft = 0
            For Each drData In datData.Tables(0).Rows
                radServiceMode = New RadioButton
                radServiceMode.BackColor = SystemColors.Window
                radServiceMode.Location = New Point(intLeft, 0)
                radServiceMode.Size = New Size(MODEBUTTON_WIDTH, MODEBUTTON_HEIGHT)
                radServiceMode.Appearance = Appearance.Button
                ' PaintServiceModeButtons, ModeButton_CheckedChanged and SelectServiceMode split
                ' this Tag on "\" and parse part 0 as the integer mode ID. A mode 3 described as
                ' Truckload gives "3\Truckload".
                radServiceMode.Tag = drData("ServiceModeID") & "\" & drData("ServiceModeDescription")
                ' The handler is attached before any button is checked, and none is checked here,
                ' so adding the buttons does not select a mode.
                AddHandler radServiceMode.CheckedChanged, AddressOf ModeButton_CheckedChanged
                panModes.Controls.Add(radServiceMode)
                intLeft += radServiceMode.Width + 1
            Next
            ' Both IDs are 0 at this point, so each button gets a ControlDark background and no
            ' lettering, unless a mode's ID is itself 0.
            PaintServiceModeButtons()
            'Load Equipment Types
            datData = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), BridaLin.IEquipment).GetEquipmentTypes(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID)
            ' The blank entry with ID 0 goes first, so index 0 means no equipment type.
            ' RefreshScreenFromDataSet falls back to it.
            cboEquipmentType.Items.Add(New ComboItem("", 0))
            cboSearchEquipmentType.Items.Add(New ComboItem("", 0))

            For Each drData In datData.Tables(0).Rows
                ' A null ID becomes 0 and so matches the same ID as the blank entry. The two
                ' combos get identical item lists.
                cboEquipmentType.Items.Add(New ComboItem(Nz(drData("EquipmentTypeDescription")), Nz(drData("EquipmentTypeID"), 0)))
                cboSearchEquipmentType.Items.Add(New ComboItem(Nz(drData("EquipmentTypeDescription")), Nz(drData("EquipmentTypeID"), 0)))
            Next
            cboEquipmentType.SelectedIndex = 0
            cboSearchEquipmentType.SelectedIndex = 0
            'Initialize Agent ContactGroup
            With cboAgentContactGroup
                .Items.Clear()
                .Items.Add(New ComboItem("", 0))
                .SelectedIndex = 0
            End With
            ' The agent contact group combo holds only the blank item. The flag records that its
            ' real list has not been loaded yet.
            mbContactGroupsPopulated = False

            panContactServices.GridMemberType = "ContactService"
            panContactServices.HeaderRowDisplay = ctlTFGridPanel.tfHeaderRowDisplay.HeaderFirstRowOnly

            panContactServices.SetParentForm(Me)
            ctlBids.ReturnForm = Me

        Catch ex As Exception
            Throw ex
        Finally
            ' One DataSet variable receives both lookups, and only the one it holds at the end is
            ' disposed here.
            If Not (datData Is Nothing) Then
                datData.Dispose()
            End If
            drData = Nothing
            Populating = False
            Modified = False
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Needs mobjDRCostLoadInvoice, mobjLoad with a CurrentLoadInvoice, mobjDROriginStop and
    ''' mobjDRDestinationStop to be set. Errors are shown to the user rather than thrown. The
    ''' caller's Populating value is saved and restored, so a caller that is already populating
    ''' keeps it raised.
    ''' </summary>
    Private Sub RefreshScreenFromDataSet()
        Dim cmbItem As ComboItem
        Dim boPopulating As Boolean
        Dim drLoadOrder As DataRow
        Dim drCostLoadInvoice As DataRow

        Try

            boPopulating = Populating
            Populating = True

            With mobjDRCostLoadInvoice

                drCostLoadInvoice = mobjDRCostLoadInvoice
                'BillTo
                If Nz(drCostLoadInvoice("MethodOfPayment")) = "PPD" Then
                    optPPD.Checked = True
                ElseIf Nz(drCostLoadInvoice("MethodOfPayment")) = "COL" Then
                    optCOL.Checked = True
                ElseIf Nz(drCostLoadInvoice("MethodOfPayment")) = "3P" Then

                    opt3P.Checked = True
                Else
                    optDNS.Checked = True

                End If

                ' Rows.Find looks up the single order by its screen ID, which needs a primary key
                ' on the LoadOrders table. Zero orders blank both labels.
                If mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs.Count = 1 Then
                    'Just get the single order - used to be the CostLoadInvoice.LoadOrderID, but that DR wouldn't be populated when called for ReRate
                    drLoadOrder = mobjLoad.LoadDataSet.Tables("LoadOrders").Rows.Find(mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs(0))

                    ' Doubling "&" makes the label show a literal ampersand instead of treating it
                    ' as a mnemonic prefix. "A&B Foods" becomes "A&&B Foods" and displays as
                    ' typed.
                    lblOrderNumber.Text = Nz(drLoadOrder("OrderNumber")).Replace("&", "&&")
                    lblOrderContactName.Text = Nz(drLoadOrder("OrderContactName")).Replace("&", "&&")

                ElseIf mobjLoad.CurrentLoadInvoice.LoadOrderScreenIDs.Count > 1 Then
                    'load has more than 1 order, just show "(Multi)"
                    lblOrderNumber.Text = "(Multi)"
                    lblOrderContactName.Text = "(Multi)"
                Else
                    lblOrderNumber.Text = ""
                    lblOrderContactName.Text = ""
                End If

                ' One decimal place is shown, and a null weight displays as "0.0".
                lblTotalActualWeight.Text = FormatNumber(Nz(drCostLoadInvoice("TotalActualWeight"), 0), 1)
                tfdecBillableMileage.Value = Nz(drCostLoadInvoice("BillableMileage"), 0)
                lblTotalCube.Text = FormatNumber(Nz(drCostLoadInvoice("TotalCube"), 0), 1)

                lblTotalLength.Text = FormatNumber(mobjLoad.CurrentLoadInvoice.MaxStopLength, 1)
                ' The combo is reset to the blank item first, so an origin-stop EquipmentTypeID
                ' with no matching item leaves it blank. A null ID is treated as 0 and also
                ' matches the blank item.
                cboEquipmentType.SelectedIndex = 0
                For Each cmbItem In cboEquipmentType.Items
                    If cmbItem.ID = Nz(mobjDROriginStop("EquipmentTypeID"), 0) Then
                        cboEquipmentType.SelectedItem = cmbItem
                        Exit For
                    End If

                Next
                tfdecCODAmount.Value = Nz(drCostLoadInvoice("CODAmount"), 0)
            End With


            ' The pickup labels come from the origin stop and the dropoff labels from the
            ' destination stop. The date parts are passed to GetDateRangeString as raw field
            ' values, without Nz.
            With mobjDROriginStop
                lblPickupRequestedLocation.Text = GetLocationString(Nz(.Item("StopCity")).Replace("&", "&&"), _
                    Nz(.Item("StopState")).Replace("&", "&&"), _
                    Nz(.Item("StopZip")).Replace("&", "&&"), _
                    Nz(.Item("StopCountry")).Replace("&", "&&"))
                lblPickupRequestedDate.Text = GetDateRangeString(.Item("PickupOrDropoffDateTimeBeginInt"), _
                    .Item("PickupOrDropoffDateTimeBeginTime"), _
                    .Item("PickupOrDropoffDateTimeEndInt"), _
                    .Item("PickupOrDropoffDateTimeEndTime"))
            End With

            With mobjDRDestinationStop
                lblDropoffRequestedLocation.Text = GetLocationString(Nz(.Item("StopCity")).Replace("&", "&&"), _
                    Nz(.Item("StopState")).Replace("&", "&&"), _
                    Nz(.Item("StopZip")).Replace("&", "&&"), _
                    Nz(.Item("StopCountry")).Replace("&", "&&"))
                lblDropoffRequestedDate.Text = GetDateRangeString(.Item("PickupOrDropoffDateTimeBeginInt"), _
                    .Item("PickupOrDropoffDateTimeBeginTime"), _
                    .Item("PickupOrDropoffDateTimeEndInt"), _
                    .Item("PickupOrDropoffDateTimeEndTime"))
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' OnResize is raised after the label texts change, so layout is recalculated for the
            ' new content.
            Populating = boPopulating
            UpdateUI()
            OnResize(New System.EventArgs)
        End Try

    End Sub
    ''' <summary>
    ''' Redraws every mode button as a new bitmap: the description at the top (bold when selected),
    ''' a coloured bar across the bottom and optional lettering on the bar. The bar colour and
    ''' lettering depend on how the button's ID relates to mintServiceModeID and
    ''' mintRecommendedServiceModeID. Each button's previous image is disposed once it is replaced.
    ''' </summary>
    Private Sub PaintServiceModeButtons()

        Dim ctlControl As Control
        Dim radControl As RadioButton
        Dim objBitmap As Bitmap
        Dim objGraphics As Graphics
        Dim objOldImage As Image

        Dim intBottomLineYPos As Integer ' Y-pos of line.
        Dim intBottomLineXPos2 As Integer ' X-pos of end of line.
        Dim intBottomLineWeight As Integer ' Line weight.
        Dim intWarningYPos As Integer ' Position of 'warning' lettering.

        Dim intModeID As Integer ' ID number of this button's mode.
        Dim strModeDescription As String ' Descriptive longname of this button's mode.

        Dim strWarning As String
        Dim objColor As Color
        Dim objBrush As Brush

        Try
            For Each ctlControl In panModes.Controls

                If TypeOf ctlControl Is RadioButton Then
                    radControl = CType(ctlControl, RadioButton)

                    ' The previous iteration's Graphics is disposed before a new one is created.
                    ' The Finally block disposes the last one.
                    If objGraphics IsNot Nothing Then objGraphics.Dispose()
                    objBitmap = New Bitmap(radControl.Width, radControl.Height)
                    objGraphics = Graphics.FromImage(objBitmap)

                    ' Part 0 of the Tag is the mode ID and part 1 is the display text.
                    intModeID = CType(CType(radControl.Tag, String).Split(CType("\", Char))(0), Integer)
                    strModeDescription = CType(radControl.Tag, String).Split(CType("\", Char))(1)

                    ' A 15-pixel pen centred on y 52 covers roughly y 44.5 to 59.5, so lettering
                    ' drawn at y 44 sits on the bar.
                    intBottomLineYPos = 52
                    intBottomLineXPos2 = MODEBUTTON_WIDTH
                    intBottomLineWeight = 15
                    intWarningYPos = 44

                    ' Mode description.
                    If intModeID = mintServiceModeID Then
                        Using objFont As New Font("Arial", 9, FontStyle.Bold)
                            objGraphics.DrawString(strModeDescription, objFont, Brushes.Black, 5, 10)
                        End Using
                        CType(ctlControl, RadioButton).BackColor = SystemColors.InactiveCaption
                    Else
                        Using objFont As New Font("Arial", 9)
                            objGraphics.DrawString(strModeDescription, objFont, Brushes.Black, 5, 10)
                        End Using
                        CType(ctlControl, RadioButton).BackColor = SystemColors.ControlDark
                    End If

                    strWarning = ""
                    objBrush = Brushes.Black

                    ' With recommended mode 2 and selected mode 3, button 2 shows "Preferred" on a
                    ' bar matching its background. Button 3 gets a red bar with white "Warning!",
                    ' and the others get a plain ControlDark bar. With no recommendation, the
                    ' selected button gets a Highlight bar and no text.
                    If intModeID = mintRecommendedServiceModeID And mintRecommendedServiceModeID <> 0 Then
                        ' Selected/Recommended.
                        If intModeID = mintServiceModeID Then
                            objColor = SystemColors.InactiveCaption
                        Else
                            objColor = SystemColors.ControlDark
                        End If
                        strWarning = "Preferred"
                    ElseIf intModeID = mintServiceModeID And mintRecommendedServiceModeID <> 0 And intModeID <> mintRecommendedServiceModeID Then
                        ' Selected (but Not Recommended)
                        objColor = Color.Red
                        objBrush = Brushes.White
                        strWarning = "Warning!"
                    ElseIf intModeID = mintServiceModeID Then
                        ' Selected (but no recommendation made)
                        objColor = SystemColors.Highlight
                    Else
                        ' De-selected.
                        objColor = SystemColors.ControlDark
                    End If

                End If

                ' Bottom line.
                Using objPen As New Pen(objColor, intBottomLineWeight)
                    objGraphics.DrawLine(objPen, 0, intBottomLineYPos, intBottomLineXPos2, intBottomLineYPos)
                End Using

                ' Lettering.
                Using objFont As New Font("Arial", 8, FontStyle.Bold)
                    objGraphics.DrawString(strWarning, objFont, objBrush, 2, intWarningYPos)
                End Using

                ' Display.
                objOldImage = radControl.Image
                ' The new image is assigned before the old one is disposed, so the button never
                ' holds a disposed image.
                radControl.Image = objBitmap
                If objOldImage IsNot Nothing AndAlso objOldImage IsNot objBitmap Then objOldImage.Dispose()

            Next

        Catch ex As Exception
            Throw ex
        Finally
            If objGraphics IsNot Nothing Then objGraphics.Dispose()
            objGraphics = Nothing
            objColor = Nothing
            ctlControl = Nothing
            objBitmap = Nothing
            radControl = Nothing
        End Try

    End Sub

#End Region
#Region " Events "

    ''' <summary>
    ''' Radio buttons in one panel uncheck each other, so switching modes raises this event twice.
    ''' Only the newly checked button updates mintServiceModeID and triggers a repaint. Both events
    ''' reload the customer rate profiles, and each clears mbRoutingValid unless the form is
    ''' populating.
    ''' </summary>
    Private Sub ModeButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim radSender As RadioButton

        Try


            radSender = CType(sender, RadioButton)
            If radSender.Checked = True Then
                mintServiceModeID = CType(CType(radSender.Tag, String).Split(CType("\", Char))(0), Integer)
                PaintServiceModeButtons()
            End If
            If Populating = False Then mbRoutingValid = False

            'Load Profiles
            PopulateCustomerRateProfiles(False)

        Catch ex As Exception
            Throw ex
        Finally
            radSender = Nothing
            UpdateUI()
        End Try

    End Sub
    ''' <summary>
    ''' Checking the matching button raises ModeButton_CheckedChanged, which stores the ID and
    ''' repaints. If no button matches, or the match is already checked, nothing changes.
    ''' </summary>
    Private Sub SelectServiceMode(ByVal intServiceModeID As Integer)

        Dim ctlControl As Control

        Try

            ' Look for this mode's radio button...
            For Each ctlControl In panModes.Controls
                If TypeOf ctlControl Is RadioButton Then
                    If CType(CType(CType(ctlControl, RadioButton).Tag, String).Split(CType("\", Char))(0), Integer) = intServiceModeID Then
                        ' Put a check in there.
                        CType(ctlControl, RadioButton).Checked = True
                    End If
                End If
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ctlControl = Nothing
        End Try

    End Sub
#End Region
#Region " Overriden Methods "
    ''' <summary>
    ''' Enables the links per screen mode. Bill-to options are disabled in Quote mode and whenever
    ''' there is no load or current invoice. Otherwise PPD and COL are enabled only when the invoice
    ''' has a bill-to contact ID for that method.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        Try
            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                lnkOpenParentObject.Enabled = CanOpenCustomerOrder
                lnkCreateLoad.Enabled = ctlBidRecipients.RecipientCount > 0
            ElseIf mtypRouteScreenMode = RouteScreenMode.Order Then
                lnkOpenParentObject.Enabled = CanOpenLoadOrder
                lnkCreateLoad.Enabled = CanCreateLoad
            Else
                lnkCreateLoad.Enabled = ctlBidRecipients.RecipientCount > 0
                lnkOpenParentObject.Enabled = CanOpenLoad
            End If

            If mtypRouteScreenMode = RouteScreenMode.Quote Then
                optPPD.Enabled = False
                optCOL.Enabled = False
                opt3P.Enabled = False
                optDNS.Enabled = False
                txt3PContactCode.Enabled = False
            ElseIf mobjLoad Is Nothing Then
                optPPD.Enabled = False
                optCOL.Enabled = False
                opt3P.Enabled = False
                optDNS.Enabled = False
                txt3PContactCode.Enabled = False
            ElseIf mobjLoad.CurrentLoadInvoice Is Nothing Then
                optPPD.Enabled = False
                optCOL.Enabled = False
                opt3P.Enabled = False
                optDNS.Enabled = False
                txt3PContactCode.Enabled = False
            Else
                optPPD.Enabled = (mobjLoad.CurrentLoadInvoice.PPDBillToContactID <> 0)
                optCOL.Enabled = (mobjLoad.CurrentLoadInvoice.COLBillToContactID <> 0)
                opt3P.Enabled = True
                optDNS.Enabled = True
                txt3PContactCode.Enabled = True
            End If

            ' With no load, only the profile combo follows the checkbox. With a load, the first
            ' row of its first table must exist to read LoadTypeID, and RouteOnly loads disable
            ' every customer-rate control.
            If mobjLoad Is Nothing Then
                cboCustomerRateProfile.Enabled = chkGetCustomerRates.Checked
            ElseIf mobjLoad.LoadDataSet.Tables(0).Rows(0)("LoadTypeID") = BridaLin.clsTFEnums.LoadTypeID.RouteOnly Then
                chkGetCustomerRates.Enabled = False
                cboCustomerRateProfile.Enabled = False
                txtCustomerContactCode.Enabled = False
                txtCustomerContactName.Enabled = False
            Else
                chkGetCustomerRates.Enabled = True
                cboCustomerRateProfile.Enabled = chkGetCustomerRates.Checked
                txtCustomerContactCode.Enabled = chkGetCustomerRates.Checked
                txtCustomerContactName.Enabled = chkGetCustomerRates.Checked
            End If

            lnkCreateQuote.Visible = (mtypRouteScreenMode = RouteScreenMode.Order)
            ' The open-parent link is hidden whenever mbReturnFormWasVisible is set.
            lnkOpenParentObject.Visible = Not mbReturnFormWasVisible
            ' Perform base processing.
            MyBase.UpdateUI()

        Catch ex As Exception
            Throw ex

        End Try

    End Sub
#End Region

#Region " Controls "

#End Region

End Class
