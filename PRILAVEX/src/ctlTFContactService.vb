' Shows one carrier contact service as a row of text boxes and lets the user act on it from that
' row. PopulateMemberValues copies MemberDataRow into the boxes and decides which values are
' underlined links. The Show* properties and OnResize decide which columns appear and where they
' sit. A click on an underlined box goes through LinkTextBox_Click, which can open the contact
' form or call UpdateContactServiceRates; that method rates a manually entered freight charge
' through GetRates and merges the result into the datasets held by the parent frmShipmentRouter.
' Because of Option Compare Text, every string comparison in the file ignores case.
Option Compare Text

Imports BridaLin
Imports BridaLin.ClientObjects

''' <summary>
''' Keeps no data of its own beyond the display flags and the bid ID; the record shown always comes
''' from MemberDataRow, and the shared Populating flag keeps code from reacting to its own changes
''' while values are being loaded.
''' </summary>
Public Class ctlTFContactService

    ''' <summary>
    ''' Selection state backing IsSelected; it only drives the panel colour and the selection
    ''' notification.
    ''' </summary>
    Private mbIsSelected As Boolean
    ''' <summary>
    ''' The five Show flags below are read by OnResize to place columns and by PopulateMemberValues
    ''' to restore visibility after a rating error has hidden the columns.
    ''' </summary>
    Private mbShowCarrierRate As Boolean
    Private mbShowCustomerRate As Boolean
    Private mbShowServiceGuideTransitDays As Boolean
    Private mbShowOnTimePercentage As Boolean
    Private mbShowClaimPercentage As Boolean

    ''' <summary>
    ''' Set only by PopulateMemberValues; 0 means the row is a plain rate rather than a bid, which
    ''' switches the Assign button's text and width and hides Request Bid.
    ''' </summary>
    Private mintBidID As Integer = 0

    ''' <summary>
    ''' Because Option Compare Text is on, a CarrierRateBaseType of "web" or "WEB" also matches this
    ''' value.
    ''' </summary>
    Private Const TEXT_WEBRATE As String = "Web"
    ''' <summary>
    ''' Shown in place of a carrier rate when a rate profile exists but no rate base, inviting the
    ''' user to click and enter freight by hand.
    ''' </summary>
    Private Const TEXT_ENTERFREIGHTRATE As String = "Enter Frt."


    Public Sub New()
        MyBase.New()
        'This call is needed by the Windows Form Designer.
        InitializeComponent()
        ' A new row starts out valid until other code says otherwise.
        MyBase.IsValid = True

        'This must be done with components or secondary controls get lost in the transparency
        panControls.BackColor = System.Drawing.SystemColors.Control

    End Sub

    ''' <summary>
    ''' Each Show property follows the same pattern: store the flag, show or hide the caption and
    ''' value box together, then rerun OnResize so the remaining columns close the gap.
    ''' </summary>
    Public Property ShowCarrierRate() As Boolean
        Get
            Return mbShowCarrierRate
        End Get
        Set(ByVal Value As Boolean)
            mbShowCarrierRate = Value
            lblCarrierRate.Visible = mbShowCarrierRate
            txtCarrierRate.Visible = mbShowCarrierRate

            OnResize(New System.EventArgs)
        End Set
    End Property

    Public Property ShowCustomerRate() As Boolean
        Get
            Return mbShowCustomerRate
        End Get
        Set(ByVal Value As Boolean)
            mbShowCustomerRate = Value

            lblCustomerRate.Visible = mbShowCustomerRate
            txtCustomerRate.Visible = mbShowCustomerRate

            OnResize(New System.EventArgs)
        End Set
    End Property

    Public Property ShowServiceGuideTransitDays() As Boolean
        Get
            Return mbShowServiceGuideTransitDays
        End Get
        Set(ByVal Value As Boolean)
            mbShowServiceGuideTransitDays = Value

            lblServiceGuideTransitDays.Visible = mbShowServiceGuideTransitDays
            txtServiceGuideTransitDays.Visible = mbShowServiceGuideTransitDays

            OnResize(New System.EventArgs)
        End Set
    End Property

    Public Property ShowOnTimePercentage() As Boolean
        Get
            Return mbShowOnTimePercentage
        End Get
        Set(ByVal Value As Boolean)
            mbShowOnTimePercentage = Value

            lblOnTimePercentage.Visible = mbShowOnTimePercentage
            txtOnTimePercentage.Visible = mbShowOnTimePercentage

            OnResize(New System.EventArgs)
        End Set
    End Property

    Public Property ShowClaimPercentage() As Boolean
        Get
            Return mbShowClaimPercentage
        End Get
        Set(ByVal Value As Boolean)
            mbShowClaimPercentage = Value

            lblClaimPercentage.Visible = mbShowClaimPercentage
            txtClaimPercentage.Visible = mbShowClaimPercentage

            OnResize(New System.EventArgs)

        End Set
    End Property

    ''' <summary>
    ''' Parses the displayed text rather than any stored number, so "N/A" or any other non-numeric
    ''' text gives 0; the conversion from String to Decimal is implicit.
    ''' </summary>
    Public ReadOnly Property CustomerRate() As Decimal
        Get
            If IsNumeric(txtCustomerRate.Text) Then
                CustomerRate = txtCustomerRate.Text
            Else
                CustomerRate = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same rule as CustomerRate, so "Web", "Enter Frt." and "N/A" all give 0.
    ''' </summary>
    Public ReadOnly Property CarrierRate() As Decimal
        Get
            If IsNumeric(txtCarrierRate.Text) Then
                CarrierRate = txtCarrierRate.Text
            Else
                CarrierRate = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reflects the bid ID from the last successful populate of the row.
    ''' </summary>
    Public ReadOnly Property BidID() As Integer
        Get
            Return mintBidID
        End Get
    End Property


    Friend Overrides Property IsValid() As Boolean
        Get
            Return MyBase.IsValid
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsValid = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this repaints the panel and, unless it happens during population, tells the
    ''' container that this row is now the selected one.
    ''' </summary>
    Public Property IsSelected() As Boolean
        Get
            Return mbIsSelected
        End Get
        Set(ByVal Value As Boolean)
            Dim blnPopulatingOriginalValue As Boolean
            Try
                ' The caller's Populating value is kept so the Finally block can put it back
                ' exactly, even if the notification throws.
                blnPopulatingOriginalValue = Populating '### Note original populating value for later reset.

                mbIsSelected = Value
                ' Populating stays True while the colour changes and the notification runs, so
                ' code that checks the flag treats this as internal work.
                Populating = True

                If mbIsSelected Then
                    panControls.BackColor = System.Drawing.SystemColors.InactiveCaption
                Else
                    panControls.BackColor = System.Drawing.SystemColors.Control
                End If

                ' Only a change made outside population is reported, so loading rows does not fire
                ' selection changes.
                If Not blnPopulatingOriginalValue Then ChangeSelectedMember(Me)
            Catch ex As Exception
                Call ShowErrorMsg(ex, False)
            Finally
                Populating = blnPopulatingOriginalValue
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the whole layout: name and description share the free width, the optional columns
    ''' are packed left to right after them, and notes fills what is left.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try

            MyBase.OnResize(e)

            ' Gives the panel equal margins on both sides, using its own Left as the margin.
            panControls.Width = Me.Width - panControls.Left * 2

            ' Every gap is 3 pixels. Only the carrier-rate width depends on its flag; the other
            ' fixed columns are always subtracted. Example: panel 900, name Left 60, carrier 70
            ' shown, customer 70, claim 50, on-time 50, transit 50 gives
            ' (900-3-73-70-3-50-3-50-3-3-60-50-3)/2 = 264.5, which the Integer width rounds to
            ' 264.
            txtContactName.Width = ((panControls.Width - 3 _
                                    - IIf(mbShowCarrierRate, txtCarrierRate.Width + 3, 0) _
                                    - txtCustomerRate.Width - 3 _
                                    - txtClaimPercentage.Width - 3 _
                                    - txtOnTimePercentage.Width - 3 - 3 _
                                    - txtContactName.Left - txtServiceGuideTransitDays.Width - 3)) / 2

            txtServiceDescription.Width = txtContactName.Width
            txtServiceDescription.Left = txtContactName.Left + txtContactName.Width + 3
            ' intLeft is a running cursor: each visible column is placed at it and then moves it
            ' past itself plus a 3 pixel gap.
            Dim intLeft As Integer = txtServiceDescription.Left + txtServiceDescription.Width + 3

            ' The rating error box covers every column after the description; PopulateMemberValues
            ' shows either this box or the columns, not both.
            txtRatingError.Left = intLeft
            txtRatingError.Width = panControls.Width - intLeft - 3

            ' Hidden columns keep their old Left and do not advance the cursor, so visible ones
            ' close up in the order transit days, customer rate, carrier rate, on-time, claim.
            If mbShowServiceGuideTransitDays Then
                txtServiceGuideTransitDays.Left = intLeft
                intLeft = intLeft + txtServiceGuideTransitDays.Width + 3
            End If

            If mbShowCustomerRate Then
                txtCustomerRate.Left = intLeft
                intLeft = intLeft + txtCustomerRate.Width + 3
            End If

            If mbShowCarrierRate Then
                txtCarrierRate.Left = intLeft
                intLeft = intLeft + txtCarrierRate.Width + 3
            End If

            If mbShowOnTimePercentage Then
                txtOnTimePercentage.Left = intLeft
                intLeft = intLeft + txtOnTimePercentage.Width + 3
            End If

            If mbShowClaimPercentage Then
                txtClaimPercentage.Left = intLeft
                intLeft = intLeft + txtClaimPercentage.Width + 3
            End If

            txtNotes.Left = intLeft
            ' Notes takes all remaining width, so it shrinks or grows as columns are shown or
            ' hidden.
            txtNotes.Width = panControls.Width - intLeft - 3

            ' A bid row hides Request Bid, so Assign is stretched to that button's right edge to
            ' fit the longer "Accept This Bid" caption.
            If mintBidID = 0 Then
                cmdAssign.Width = 50
            Else
                cmdAssign.Width = cmdRequestBid.Left + cmdRequestBid.Width - cmdAssign.Left
            End If

            ' With the header shown, each caption is lined up over its value box and the row panel
            ' sits 5 pixels below the header; without it the panel moves up into the header's
            ' place.
            If ShowHeader = True Then
                panHeader.Width = Me.Width - panHeader.Left * 2
                panHeader.Visible = True

                lblContactCode.Left = txtContactCode.Left
                lblContactName.Left = txtContactName.Left
                lblServiceDescription.Left = txtServiceDescription.Left
                lblServiceGuideTransitDays.Left = txtServiceGuideTransitDays.Left
                lblCustomerRate.Left = txtCustomerRate.Left
                lblCarrierRate.Left = txtCarrierRate.Left
                lblOnTimePercentage.Left = txtOnTimePercentage.Left
                lblClaimPercentage.Left = txtClaimPercentage.Left
                lblNotes.Left = txtNotes.Left

                panControls.Top = panHeader.Top + panHeader.Height + 5
            Else
                panHeader.Visible = False
                panControls.Top = panHeader.Top
            End If

            ' The control's height always follows the panel, so a header adds its own height plus
            ' 5 to the row.
            Me.Height = panControls.Top + panControls.Height

        Catch ex As Exception
            ' Do Nothing
        End Try


    End Sub
    ''' <summary>
    ''' Fixed minimum width, in pixels, that this row reports to its base class.
    ''' </summary>
    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            Return 870
        End Get
    End Property

    ''' <summary>
    ''' Fills the row from MemberDataRow. When the row carries a rating error, only the error text
    ''' is shown; otherwise each column is shown per its flag and filled with formatted values. A
    ''' missing row leaves the boxes as they were.
    ''' </summary>
    Friend Overrides Sub PopulateMemberValues()
        'Note, Don't clear MemberDataRow, because it changes focus, which screws things up.

        Dim intServiceGuideResult As Integer
        Dim objFontCarrierRate As System.Drawing.Font

        Try
            Populating = True

            If MemberDataRow IsNot Nothing Then
                With MemberDataRow

                    txtContactCode.Text = Nz(.Item("ContactCode"))

                    ' A non-zero BidID marks the row as a bid, shown by the "(Bid) " prefix on the
                    ' contact name.
                    If Nz(.Item("BidID"), 0) = 0 Then
                        txtContactName.Text = Nz(.Item("ContactName"))
                    Else
                        txtContactName.Text = "(Bid) " & Nz(.Item("ContactName"))
                    End If
                    txtServiceDescription.Text = Nz(.Item("ServiceDescription"))

                    If Nz(.Item("RatingErrorDescription")) = "" Then
                        txtRatingError.Visible = False

                        ' Visibility must be restored here from the flags, because an earlier
                        ' populate with a rating error may have hidden these boxes.
                        txtServiceGuideTransitDays.Visible = mbShowServiceGuideTransitDays
                        txtCustomerRate.Visible = mbShowCustomerRate
                        txtCarrierRate.Visible = mbShowCarrierRate
                        txtOnTimePercentage.Visible = mbShowOnTimePercentage
                        txtClaimPercentage.Visible = mbShowClaimPercentage
                        txtNotes.Visible = True

                        ' Underlined text marks the carrier rate as a link that the click handler
                        ' acts on. For plain rows: a web rate with no net rate shows "Web", no
                        ' rate base but a rate profile shows "Enter Frt.", and both are
                        ' underlined; otherwise the rate is shown and is underlined only when
                        ' non-zero.
                        If Nz(.Item("BidID"), 0) = 0 Then
                            If Nz(.Item("CarrierRateBaseType")) = TEXT_WEBRATE And Nz(.Item("CarrierNetRate"), 0) = 0 Then
                                txtCarrierRate.Text = TEXT_WEBRATE
                                objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                            ElseIf Nz(.Item("CarrierRateBaseID"), 0) = 0 And Nz(.Item("CarrierRateProfileID"), 0) <> 0 Then
                                txtCarrierRate.Text = TEXT_ENTERFREIGHTRATE
                                objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                            Else
                                ' An empty value and a zero behave differently: a null net rate
                                ' gives "N/A" in regular type, 0 gives a currency zero in regular
                                ' type, and 125 gives 125 as currency, underlined, so only real
                                ' non-zero rates become links.
                                If Nz(.Item("CarrierNetRate")) = "" Then
                                    txtCarrierRate.Text = "N/A"
                                    objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                Else
                                    txtCarrierRate.Text = Format(Nz(.Item("CarrierNetRate"), 0), "Currency")
                                End If
                                If Nz(.Item("CarrierNetRate"), 0) = 0 Then
                                    objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                Else
                                    objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                                End If
                            End If
                        Else
                            objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                            If Nz(.Item("CarrierNetRate")) = "" Then
                                txtCarrierRate.Text = "N/A"
                            Else
                                txtCarrierRate.Text = Format(Nz(.Item("CarrierNetRate"), 0), "Currency")
                            End If
                        End If
                        txtCarrierRate.Font = objFontCarrierRate
                        ' The customer rate uses the same empty-versus-number rule but is always
                        ' regular type; Format with "Currency" follows the current culture.
                        txtCustomerRate.Text = IIf(Nz(.Item("CustomerNetRate")) = "", "N/A", Format(Nz(.Item("CustomerNetRate"), 0), "Currency"))
                        objFontCarrierRate = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        txtCustomerRate.Font = objFontCarrierRate

                        ' A null result falls back to the code-problem value, which shows "?".
                        intServiceGuideResult = Nz(.Item("ServiceGuideResult"), BridaLin.clsTFEnums.ServiceGuideResult.IneralLawBasedCodeProblem)

                        If intServiceGuideResult = BridaLin.clsTFEnums.ServiceGuideResult.IneralLawBasedCodeProblem Then
                            txtServiceGuideTransitDays.Text = "?"
                        ElseIf intServiceGuideResult = BridaLin.clsTFEnums.ServiceGuideResult.ServiceGuideOutOfDate Then
                            txtServiceGuideTransitDays.Text = "?Date?"
                        ElseIf intServiceGuideResult = BridaLin.clsTFEnums.ServiceGuideResult.NoServeDayFound Or intServiceGuideResult = BridaLin.clsTFEnums.ServiceGuideResult.NoDayAfterCutoff Then
                            txtServiceGuideTransitDays.Text = "No Svc!"
                        ElseIf intServiceGuideResult = BridaLin.clsTFEnums.ServiceGuideResult.TransitTimeFound Then
                            ' A found transit time of 3 shows as "3-" followed by the
                            ' direct-or-indirect value.
                            txtServiceGuideTransitDays.Text = Nz(.Item("ServiceGuideTransitDays"), 0) & "-" & Nz(.Item("ServiceGuideDirectOrIndirect"))
                        Else
                            ' Any other result shows the message that came with it.
                            txtServiceGuideTransitDays.Text = Nz(.Item("ServiceGuideErrorMessage"))
                        End If
                        ' The "Percent" format multiplies by 100, so 0.95 shows as "95.00%".
                        txtOnTimePercentage.Text = Format(Nz(.Item("OnTimePercentage"), 0), "Percent")
                        txtClaimPercentage.Text = Format(Nz(.Item("ClaimPercentage"), 0), "Percent")
                        txtNotes.Text = Nz(.Item("RateNotes"))

                        ' Updated only on this path; when the row has a rating error, the bid ID
                        ' and buttons keep their earlier state.
                        mintBidID = Nz(.Item("BidID"), 0)
                        cmdRequestBid.Visible = (mintBidID = 0)
                        cmdAssign.Text = IIf((mintBidID = 0), "Assign", "Accept This Bid")

                    Else
                        txtRatingError.Text = Nz(.Item("RatingErrorDescription"))
                        txtRatingError.Visible = True

                        txtServiceGuideTransitDays.Visible = False
                        txtCustomerRate.Visible = False
                        txtCarrierRate.Visible = False
                        txtOnTimePercentage.Visible = False
                        txtClaimPercentage.Visible = False
                        txtNotes.Visible = False
                    End If


                End With
            End If

        Finally
            ' Populating is set to False here rather than restored, and UpdateUI runs even when
            ' there is no row or an error is passed up to the caller.
            Populating = False
            UpdateUI()

        End Try




    End Sub

    ''' <summary>
    ''' Sets no values; it only runs the same Populating and UpdateUI sequence as
    ''' PopulateMemberValues so the base class sees a complete populate.
    ''' </summary>
    Friend Overrides Sub PopulateDefaultValues()
        Try
            Populating = True

        Finally
            Populating = False
            UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' The hand cursor appears only over underlined text, and LinkTextBox_Click checks for that
    ''' cursor, so the font chosen in PopulateMemberValues decides which boxes are clickable.
    ''' </summary>
    Private Sub LinkTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.MouseEnter, txtCustomerRate.MouseEnter, txtCarrierRate.MouseEnter, txtOnTimePercentage.MouseEnter, txtClaimPercentage.MouseEnter
        Dim objTextBox As System.Windows.Forms.TextBox = sender
        If objTextBox.Font.Underline Then objTextBox.Cursor = Cursors.Hand
        objTextBox = Nothing
    End Sub

    ''' <summary>
    ''' Restores the text cursor, again only for underlined boxes, so a box whose font changed while
    ''' hovered may keep its hand cursor.
    ''' </summary>
    Private Sub LinkTextBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.MouseLeave, txtCustomerRate.MouseLeave, txtCarrierRate.MouseLeave, txtOnTimePercentage.MouseLeave, txtClaimPercentage.MouseLeave
        Dim objTextBox As System.Windows.Forms.TextBox = sender
        If objTextBox.Font.Underline Then objTextBox.Cursor = Cursors.IBeam
        objTextBox = Nothing
    End Sub

    ''' <summary>
    ''' Acts only when the clicked box shows the hand cursor. The feature messages below are thrown
    ''' as exceptions so the Catch shows them through ShowErrorMsg.
    ''' </summary>
    Private Sub LinkTextBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Click, txtCustomerRate.Click, txtCarrierRate.Click, txtOnTimePercentage.Click, txtClaimPercentage.Click
        Dim intContactID As Integer
        Dim frmContact As PRILAVEX.frmContact
        Dim blnError As Boolean

        Try
            blnError = False
            If DirectCast(sender, System.Windows.Forms.TextBox).Cursor Is Cursors.Hand Then
                ' Leaving here still runs Finally; blnError is still False, so nothing is
                ' disposed.
                If MemberDataRow Is Nothing Then Exit Sub

                intContactID = Nz(MemberDataRow.Item("ContactID"), 0)
                Select Case DirectCast(sender, System.Windows.Forms.TextBox).Name
                    Case "txtContactCode"
                        ' Opens the contact as a child of the main MDI window; if ContactID does
                        ' not read back as the ID just assigned, the form is disposed instead of
                        ' shown.
                        frmContact = New frmContact
                        frmContact.MdiParent = pfrmMDIMain
                        frmContact.ContactID = intContactID
                        If frmContact.ContactID = intContactID Then
                            frmContact.Show()
                        Else
                            frmContact.Dispose()
                        End If
                    Case "txtOnTimePercentage"
                        Throw New Exception("On-time history feature coming soon!")
                    Case "txtClaimPercentage"
                        Throw New Exception("Claim history feature coming soon!")
                    Case "txtAverageTransitTime"
                        Throw New Exception("Transit time history feature coming soon!")
                    Case "txtCustomerRate"
                        If txtCustomerRate.Text = "N/A" Then Throw New Exception("There is not a customer rate available. ")
                        Throw New Exception("Customer rate detail feature coming soon!")
                    Case "txtCarrierRate"
                        ' "N/A" is not underlined, so this message appears only if the cursor was
                        ' left as a hand from an earlier value.
                        If txtCarrierRate.Text = "N/A" Then Throw New Exception("There is not a carrier rate available. ")
                        ' A web rate passes its own rate base ID on; when that ID is non-zero,
                        ' UpdateContactServiceRates replies with the web-rating message, and when
                        ' it is 0 the manual entry path runs. A row with no rate base always takes
                        ' the manual path; any other row goes to RequestCarrierRate.
                        If Nz(MemberDataRow.Item("CarrierRateBaseType")) = TEXT_WEBRATE And txtCarrierRate.Text = TEXT_WEBRATE Then
                            UpdateContactServiceRates(MemberDataRow.Item("ContactID"), MemberDataRow.Item("ContactServiceID"), "Cost", MemberDataRow.Item("CarrierRateProfileID"), MemberDataRow.Item("CarrierRateBaseID"))
                        ElseIf Nz(MemberDataRow.Item("CarrierRateBaseID"), 0) = 0 Then
                            'Simply add rates as it's already entered - takes you right to rate breakdown
                            UpdateContactServiceRates(MemberDataRow.Item("ContactID"), MemberDataRow.Item("ContactServiceID"), "Cost", MemberDataRow.Item("CarrierRateProfileID"), Nz(MemberDataRow.Item("CarrierRateBaseID"), 0))
                        Else
                            'Re-request bid entry to base pricing on rate
                            RequestCarrierRate(Me)
                        End If
                    Case Else
                End Select
            End If
        Catch ex As Exception
            blnError = True
            Call ShowErrorMsg(ex, False)
        Finally
            ' A contact form created before the error is disposed so it does not linger unshown.
            If blnError AndAlso frmContact IsNot Nothing Then frmContact.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Takes a manually entered freight amount, rates it against the given rate profile, and writes
    ''' the resulting charges into the parent form's ShipmentContactServiceCharges. It then totals
    ''' them into CarrierNetRate and the carrier rate box. The parent form must be a
    ''' frmShipmentRouter. Returns False if the user cancels, True on success; errors are passed up.
    ''' </summary>
    Private Function UpdateContactServiceRates(ByVal intAgentContactID As Integer, ByVal intAgentContactServiceID As Integer, ByVal strCostOrCharge As String, ByVal intRateProfileID As Integer, ByVal intRateBaseID As Integer) As Boolean

        Dim blnSuccess As Boolean
        Dim dsTemp As DataSet
        Dim dsContactServices As DataSet
        Dim drContactServices() As DataRow
        Dim drContactService As DataRow
        Dim drShipmentCharge As DataRow
        Dim decChargeAmount As Decimal
        Dim blnChargeExists As Boolean
        Dim frmLRME As frmLoadRateManualEntry
        Dim objLookups As BridaLin.ILookups
        Dim objRateProfiles As BridaLin.IRateProfiles
        Dim objLoad As BridaLin.ClientObjects.clsLoad

        Try
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            objLookups = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ILookups,BridaLin"))
            objRateProfiles = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles,BridaLin"))

            Dim objShipmentForm As frmShipmentRouter

            objShipmentForm = Me.ParentForm

            dsContactServices = objShipmentForm.ContactServices
            objLoad = objShipmentForm.LoadObject

            ' Picks up the charges already stored for this service and side, leaving out bid
            ' charges, so later rows can be matched by ChargeID and updated instead of duplicated.
            drContactServices = dsContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactServiceID = " & intAgentContactServiceID & " AND ChargeOrCost = '" & strCostOrCharge & "' AND BidID = 0")

            If intRateBaseID = 0 Then   'Enter new rate base ID
                'New Screen for entering the freight charge value
                frmLRME = New frmLoadRateManualEntry
                frmLRME.ReturnForm = Me.ParentForm
                ' Cancel leaves without changing any data; Finally still resets the cursor.
                If frmLRME.ShowDialog(Me) = System.Windows.Forms.DialogResult.Cancel Then Exit Function
                'update dstemp tables

                dsTemp = New DataSet
                ' Clone copies only the structure of LoadInvoiceCharges, giving an empty table
                ' that is then renamed to the name GetRates expects.
                dsTemp.Tables.Add(objLoad.LoadDataSet.Tables("LoadInvoiceCharges").Clone)
                dsTemp.Tables("LoadInvoiceCharges").TableName = "ShipmentCharges"
                Dim drNewRow As DataRow

                Dim dtDefaultCharges As DataTable = objLookups.GetDefaultChargesPerType(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0)
                ' Rows.Find looks the row up by primary key, so the default charges table must
                ' have a key holding "Freight"; without that row the user gets the message below.
                Dim drSelected As DataRow = dtDefaultCharges.Rows.Find("Freight")
                If drSelected Is Nothing Then Throw New Exception("Unable to find default charge for freight.")

                drNewRow = dsTemp.Tables("ShipmentCharges").NewRow
                drNewRow.Item("ChargeID") = drSelected("ChargeID")
                drNewRow.Item("ChargeCode") = drSelected("ChargeCode")
                drNewRow.Item("ChargeDescription") = drSelected("ChargeDescription")
                drNewRow.Item("ChargeType") = drSelected("ChargeType")
                ' The manual amount becomes one flat freight charge with quantity 1, so UnitCharge
                ' and ChargeAmount both hold the entered rate.
                drNewRow.Item("ChargeUnits") = "Flat Charge"
                drNewRow.Item("ChargeUnitQuantity") = 1
                drNewRow.Item("ChargeAmount") = DirectCast(Me.ParentForm, frmShipmentRouter).ManuallyEnteredFreightRate
                drNewRow.Item("UnitCharge") = DirectCast(Me.ParentForm, frmShipmentRouter).ManuallyEnteredFreightRate

                dsTemp.Tables("ShipmentCharges").Rows.Add(drNewRow)
                ' A copy is added because a DataTable can belong to only one DataSet; GetRates
                ' reads it under the name DefaultChargeCodes, so the returned table must carry
                ' that name.
                dsTemp.Tables.Add(dtDefaultCharges.Copy)

                dsTemp = GetRates(intRateProfileID, dsTemp)
            Else
                Throw New Exception("This is a web rate.  Please check 'Perform Web Rating' on the search options tab to retrieve this rate.")


            End If

            ' If the rated set has no ShipmentCharges table nothing is merged, but the total below
            ' is still recomputed from the stored rows.
            If Not dsTemp.Tables("ShipmentCharges") Is Nothing Then
                For Each drShipmentCharge In dsTemp.Tables("ShipmentCharges").Rows
                    blnChargeExists = False

                    ' The first stored charge with the same ChargeID is reused; after Exit For,
                    ' drContactService still points at that row.
                    For Each drContactService In drContactServices
                        If drContactService("ChargeID") = drShipmentCharge("ChargeID") Then
                            blnChargeExists = True
                            Exit For
                        End If
                    Next drContactService

                    ' With no match a new row is made, and it is added to the table only after
                    ' every field is filled.
                    If Not blnChargeExists Then
                        drContactService = dsContactServices.Tables("ShipmentContactServiceCharges").NewRow
                    End If

                    drContactService("AgentContactID") = intAgentContactID
                    drContactService("AgentContactServiceID") = intAgentContactServiceID
                    drContactService("BidID") = 0
                    drContactService("ChargeOrCost") = strCostOrCharge
                    drContactService("ChargeID") = drShipmentCharge("ChargeID")
                    drContactService("ChargeCode") = drShipmentCharge("ChargeCode")
                    drContactService("ChargeDescription") = drShipmentCharge("ChargeDescription")
                    drContactService("ChargeType") = drShipmentCharge("ChargeType")
                    drContactService("ChargeUnits") = drShipmentCharge("ChargeUnits")
                    drContactService("ChargeUnitQuantity") = drShipmentCharge("ChargeUnitQuantity")
                    drContactService("UnitCharge") = drShipmentCharge("UnitCharge")
                    drContactService("ChargeAmount") = drShipmentCharge("ChargeAmount")

                    If Not blnChargeExists Then
                        dsContactServices.Tables("ShipmentContactServiceCharges").Rows.Add(drContactService)
                    End If
                Next drShipmentCharge
            End If

            ' Selecting again includes the rows just added. Example: a stored freight charge of
            ' 500 plus a new fuel charge of 50 gives 550, shown as currency and saved as
            ' CarrierNetRate.
            drContactServices = dsContactServices.Tables("ShipmentContactServiceCharges").Select("AgentContactServiceID = " & intAgentContactServiceID & " AND ChargeOrCost = '" & strCostOrCharge & "' AND BidID = 0")
            For Each drContactService In drContactServices
                decChargeAmount += Nz(drContactService.Item("ChargeAmount"), 0)
            Next drContactService

            ' Only the cost side updates the carrier rate box; this control always passes "Cost".
            If strCostOrCharge = "Cost" Then
                txtCarrierRate.Text = Format(decChargeAmount, "Currency")
            End If

            '- Update the contactService rate for when the form is updated
            For Each drContactService In dsContactServices.Tables("ShipmentContactServices").Rows
                If drContactService.Item("ContactServiceID") = intAgentContactServiceID Then
                    drContactService.Item("CarrierNetRate") = decChargeAmount

                    Exit For
                End If
            Next drContactService

            blnSuccess = True
        Catch ex As Exception
            Throw ex
        Finally
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

        Return blnSuccess
    End Function

    ''' <summary>
    ''' Builds a rating request from the parent form's cost invoice, origin and destination stops
    ''' and load items, then asks the rate profile service for a result. With no charges given it
    ''' rates the shipment directly; with charges it applies the given profile to those charges.
    ''' </summary>
    Private Function GetRates(ByVal intRateProfileID As Integer, Optional objDSCharges As DataSet = Nothing) As DataSet
        Try


            'this should be a local variable as we will update a copy and return.
            Dim objRateProfiles As BridaLin.IRateProfiles
            Dim objDataSet As DataSet
            Dim objRow As DataRow
            Dim objRatedDataSet As DataSet
            Dim drLoadInvoice As DataRow
            Dim drOriginStop As DataRow
            Dim drDestinationStop As DataRow
            Dim objLoad As BridaLin.ClientObjects.clsLoad
            Dim intItemCounter As Integer
            Dim drItem As DataRow
            Dim drRateDataRow As DataRow
            Dim dblTotalWeight As Decimal

            objRateProfiles = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IRateProfiles, BridaLin"))

            With DirectCast(Me.ParentForm, frmShipmentRouter)
                drLoadInvoice = .CostLoadInvoice
                drOriginStop = .OriginStop
                drDestinationStop = .DestinationStop
                objLoad = .LoadObject
            End With

            objDataSet = objRateProfiles.GetDataTableStructureForRating(pRequestSettings)

            objRow = objDataSet.Tables("ShipmentParameters").NewRow

            ' Agent and bill-to IDs are sent as 0 and web rating is switched on for every request.
            objRow("BillToContactID") = 0
            objRow("AgentContactID") = 0
            objRow("AgentContactServiceID") = 0
            objRow("PerformWebRating") = True
            ' PRODate is converted to a Date and then to the integer form the rating structure
            ' expects.
            objRow("PRODateInt") = ConvertDateToInteger(CDate(drLoadInvoice!PRODate))

            objRow("MethodOfPayment") = drLoadInvoice("MethodOfPayment")
            objRow("DirectOrIndirect") = drLoadInvoice("DirectOrIndirect")

            objRow("OriginCity") = drOriginStop("StopCity")
            objRow("OriginState") = drOriginStop("StopState")
            objRow("OriginZip") = drOriginStop("StopZip")
            objRow("OriginCountry") = drOriginStop("StopCountry")

            objRow("DestinationCity") = drDestinationStop("StopCity")
            objRow("DestinationState") = drDestinationStop("StopState")
            objRow("DestinationZip") = drDestinationStop("StopZip")
            objRow("DestinationCountry") = drDestinationStop("StopCountry")

            objDataSet.Tables("ShipmentParameters").Rows.Add(objRow)

            ' One ShipmentItems row is added for each load order item screen ID on the current
            ' invoice, looked up by key in LoadOrderItems.
            For intItemCounter = 0 To objLoad.CurrentLoadInvoice.LoadOrderItemScreenIDs.Count - 1
                drItem = objLoad.LoadDataSet.Tables("LoadOrderItems").Rows.Find(CInt(objLoad.CurrentLoadInvoice.LoadOrderItemScreenIDs.Item(intItemCounter)))

                drRateDataRow = objDataSet.Tables("ShipmentItems").NewRow
                drRateDataRow.Item("ScreenID") = drItem.Item("LoadOrderItemScreenID")
                drRateDataRow.Item("ActualWeight") = drItem.Item("ActualWeight")
                drRateDataRow.Item("FreightClass") = drItem.Item("FreightClass")

                objDataSet.Tables("ShipmentItems").Rows.Add(drRateDataRow)

                ' Null weights count as 0, so items of 500 and 250 give a total of 750.
                dblTotalWeight = dblTotalWeight + Nz(drItem.Item("ActualWeight"), 0)
            Next intItemCounter
            ' The parameter row is already in its table, so setting the total weight now still
            ' updates the request.
            objRow.Item("ActualWeight") = dblTotalWeight

            Dim objRateProfilePricing As DataTable
            ' Fetches pricing for the single given profile only and renames it to the table name
            ' the rating call reads.
            objRateProfilePricing = objRateProfiles.GetShipmentRateProfilePricing(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDataSet, intRateProfileID, 0, "", "", True).Tables("RateProfilePricing")
            objRateProfilePricing.TableName = "ShipmentProfilePricing"
            ' Copies are added because the fetched tables belong to other DataSets.
            objDataSet.Tables.Add(objRateProfilePricing.Copy)

            If objDSCharges Is Nothing Then
                objRatedDataSet = objRateProfiles.RateShipment(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDataSet, pobjUser.UserName)
            Else
                ' Both tables must exist in objDSCharges under these names;
                ' UpdateContactServiceRates supplies them.
                objDataSet.Tables.Add(objDSCharges.Tables("ShipmentCharges").Copy)
                objDataSet.Tables.Add(objDSCharges.Tables("DefaultChargeCodes").Copy)
                objRatedDataSet = objRateProfiles.ApplyShipmentProfile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, objDataSet)
            End If
            Return objRatedDataSet
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Hands the whole row to RequestBid; any error is shown as a message rather than passed up.
    ''' </summary>
    Private Sub cmdRequestBid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRequestBid.Click
        Try
            RequestBid(Me)
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Hands the row to AssignCarrier, which serves both the "Assign" and "Accept This Bid"
    ''' captions.
    ''' </summary>
    Private Sub cmdAssign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAssign.Click
        Try
            AssignCarrier(Me)
        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
