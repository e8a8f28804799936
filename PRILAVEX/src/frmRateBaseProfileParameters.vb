' Shows a dialog that edits the lane parameters of one DataRow supplied by the caller: origin and
' destination point, point type and country. For FAK or CzarLite it also edits shipment
' parameters. The caller sets RateBaseType first, which lays out the form and clears the fields,
' then calls SetDataRow to load the row into the controls. While loading, the Populating flag
' stops chkLaneSpecific_CheckedChanged from overwriting fields with wildcards. Each load ends with
' UpdateUI, which enables the lane frame only when lane-specific is checked. Option Compare Text
' makes the "FAK" and "CzarLite" tests case-insensitive.
Option Compare Text

Public Class frmRateBaseProfileParameters
    Inherits frmTFBase

    Private mstrRateBaseType As String
    ''' <summary>
    ''' Set by SetDataRow; "FAK" turns on the shipment combos and the FAK title, and any other value
    ''' means rate parameters.
    ''' </summary>
    Private mstrPricingOrFAK As String
    ''' <summary>
    ''' The caller's row; lnkOk writes the edits straight into this object.
    ''' </summary>
    Private mobjDR As DataRow

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub


    Public Property RateBaseType() As String
        Get
            RateBaseType = mstrRateBaseType
        End Get
        Set(ByVal Value As String)
            mstrRateBaseType = Value
            ' Raised so that setting chkLaneSpecific here does not trigger the wildcard reset in
            ' chkLaneSpecific_CheckedChanged.
            Populating = True

            If mstrRateBaseType = "CzarLite" Then
                fraShipment.Visible = True
                fraLane.Location = New Point(8, 115)
                fraLane.Text = ""
                chkLaneSpecific.Visible = True
                ' With the frame caption emptied, the checkbox at y = -1 sits on the frame's top
                ' edge in place of the caption.
                chkLaneSpecific.Location = New Point(12, -1)
                chkLaneSpecific.Checked = True

                Me.Height = 344 ' The shipment info makes the form taller
                lnkOk.Top = 291
                lnkCancel.Top = 291
            Else
                fraShipment.Visible = False
                fraLane.Location = New Point(8, 8)
                fraLane.Text = "Lane Details"
                chkLaneSpecific.Visible = False

                ' Need to compensate for fraLane not covering the entire height of the form
                Me.Height = 243
                lnkOk.Top = 188
                lnkCancel.Top = 188
                ' Rate builds keep the checkbox hidden; SetDataRow later sets it to True for this
                ' case.
                chkLaneSpecific.Checked = False
            End If

            ' Cleared after the layout switch so values from a previous type do not carry over.
            ClearFields(fraLane)
            ClearFields(fraShipment)

            Populating = False
            UpdateUI()
        End Set

    End Property


    ''' <summary>
    ''' Call after RateBaseType has been set, because the title, the shipment combos and the
    ''' lane-specific logic all read mstrRateBaseType.
    ''' </summary>
    Public Sub SetDataRow(ByVal objDR As DataRow, ByVal strPricingOrFAK As String)
        Try
            mstrPricingOrFAK = strPricingOrFAK
            mobjDR = objDR
            Populating = True

            If mstrPricingOrFAK = "FAK" Then
                Text = "FAK Parameters"
            ElseIf mstrRateBaseType = "CzarLite" Then
                Text = "CzarLite Parameters"
            Else
                Text = "Rate Parameters"
            End If

            Dim intPosition As Integer
            ' Each shipment combo looks for an exact text match of the stored value, and
            ' FindStringExact ignores case. A null or unmatched value falls back to index 0, the
            ' "*" wildcard. For example, a stored "COL" selects index 2 in cboMethodOfPayment.
            If mstrPricingOrFAK = "FAK" Or mstrRateBaseType = "CzarLite" Then

                With cboDirectOrIndirect
                    intPosition = .FindStringExact(Nz(objDR("DirectOrIndirect")))
                    .SelectedIndex = CInt(IIf(intPosition >= 0, intPosition, 0))
                End With

                With cboMethodOfPayment
                    intPosition = .FindStringExact(Nz(objDR("MethodOfPayment")))
                    .SelectedIndex = CInt(IIf(intPosition >= 0, intPosition, 0))
                End With

                With cboIntrastateOrInterstate
                    intPosition = .FindStringExact(Nz(objDR("IntrastateOrInterstate")))
                    .SelectedIndex = CInt(IIf(intPosition >= 0, intPosition, 0))
                End With

            End If

            txtOriginPoint.Text = Nz(objDR("OriginPoint"))
            With cboOriginPointType
                Dim intIndex As Integer
                Dim blnSELECTEDINDEXSET As Boolean = False
                ' Looks for the item whose ID equals the row's type ID; a null ID becomes -1,
                ' which matches the "*" item. Before a match, each miss resets the selection to
                ' index 0, so an unknown ID leaves "*" selected.
                For intIndex = 0 To .Items.Count - 1
                    If CType(.Items(intIndex), ComboItem).ID = Nz(objDR("OriginPointTypeID"), -1) Then
                        .SelectedIndex = intIndex
                        blnSELECTEDINDEXSET = True
                        Exit For
                    Else
                        If blnSELECTEDINDEXSET = False Then
                            .SelectedIndex = 0
                        End If

                    End If
                Next
            End With

            tfcouOriginCountry.Value = Nz(objDR("OriginPointCountry"))
            txtDestinationPoint.Text = Nz(objDR("DestinationPoint"))
            With cboDestinationPointType
                Dim intIndex As Integer
                Dim blnSELECTEDINDEXSET As Boolean = False
                For intIndex = 0 To .Items.Count - 1
                    If CType(.Items(intIndex), ComboItem).ID = Nz(objDR("DestinationPointTypeID"), -1) Then
                        .SelectedIndex = intIndex
                        blnSELECTEDINDEXSET = True
                        Exit For
                    Else
                        If blnSELECTEDINDEXSET = False Then
                            .SelectedIndex = 0
                        End If
                    End If

                Next
            End With
            tfcouDestinationCountry.Value = Nz(objDR("DestinationPointCountry"))

            'Based on contents of the object row, determine value for LaneSpecific checkbox
            If mstrRateBaseType = "CzarLite" Then
                If mstrPricingOrFAK = "FAK" Or mstrRateBaseType = "CzarLite" Then
                    'if the lane fields are all wildcarded then the lane specific checkbox is not checked
                    'otherwise the lane specific checkbox is checked
                    If txtOriginPoint.Text <> "*" Or cboOriginPointType.Text <> "*" Or tfcouOriginCountry.Value <> "*" Or _
                       txtDestinationPoint.Text <> "*" Or cboDestinationPointType.Text <> "*" Or tfcouDestinationCountry.Value <> "*" Then
                        ' A single non-wildcard lane field is enough to check the box. For
                        ' example, an origin point of "Chicago" with every other field "*" gives
                        ' Checked = True.
                        chkLaneSpecific.Checked = True
                    Else
                        chkLaneSpecific.Checked = False
                    End If
                End If
            Else
                'Rate Builds always evaluate Lane Specific to True because the lane specific checkbox is not displayed in rate builds
                chkLaneSpecific.Checked = True
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' Runs even after an error, so later user clicks on the checkbox are handled normally
            ' and the enabled state is refreshed.
            Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Runs once from the constructor; it fills the combos that SetDataRow later selects from.
    ''' </summary>
    Private Sub InitializeForm()
        Dim objDR As DataRow
        Dim objDT As DataTable

        Try
            TFInitializeForm()

            Populating = True

            ' In each shipment combo, "*" goes first at index 0, because SetDataRow falls back to
            ' that index.
            With cboDirectOrIndirect
                .Items.Add("*")
                .Items.Add("Direct")
                .Items.Add("Indirect")
                .SelectedIndex = 0
            End With

            With cboMethodOfPayment
                .Items.Add("*")
                .Items.Add("PPD")
                .Items.Add("COL")
                .Items.Add("3P")
                .SelectedIndex = 0
            End With

            With cboIntrastateOrInterstate
                .Items.Add("*")
                .Items.Add("Intrastate")
                .Items.Add("Interstate")
                .SelectedIndex = 0
            End With

            ' Point types come from the BridaLin.ILookups service obtained through
            ' pobjRemotingHelper; only the first table of the returned set is used.
            objDT = CType(pobjRemotingHelper.GetObject( _
                    System.Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetPointTypes(pRequestSettings).Tables(0)

            cboOriginPointType.Items.Clear()
            cboDestinationPointType.Items.Clear()

            ' The "*" item with ID -1 at index 0 is what a null type ID maps to and what
            ' unchecking lane-specific selects.
            cboOriginPointType.Items.Add(New ComboItem("*", -1))
            cboDestinationPointType.Items.Add(New ComboItem("*", -1))

            ' Both combos get the same list in the same order, each with its own ComboItem
            ' instances.
            For Each objDR In objDT.Rows
                cboOriginPointType.Items.Add( _
                    New ComboItem( _
                        Nz(objDR("PointTypeDescription")), _
                        CInt(objDR("PointTypeID"))))
                cboDestinationPointType.Items.Add( _
                    New ComboItem( _
                        Nz(objDR("PointTypeDescription")), _
                        CInt(objDR("PointTypeID"))))
            Next

            cboOriginPointType.SelectedIndex = 0
            cboDestinationPointType.SelectedIndex = 0

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            If Not objDR Is Nothing Then objDR = Nothing
            If Not objDT Is Nothing Then objDT.Dispose()
            Populating = False
            UpdateUI()
        End Try
    End Sub


    ''' <summary>
    ''' Enables the lane frame's controls only when lane-specific is checked. The checkbox itself is
    ''' then enabled, so it stays usable even if the first call reached it.
    ''' </summary>
    Public Overrides Sub UpdateUI()
        SetControlsEnabled(fraLane, chkLaneSpecific.Checked)
        SetControlsEnabled(chkLaneSpecific, True)
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' The row is left untouched on cancel.
        Modified = False
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Try
            ' Only the free-text point and country fields can be blank, since the combos always
            ' have a selection. "*" passes this check. On failure the message is shown through
            ' ShowErrorMsg and the dialog stays open.
            If Trim(txtOriginPoint.Text) = "" Or Trim(tfcouOriginCountry.Value) = "" Or Trim(txtDestinationPoint.Text) = "" Or Trim(tfcouDestinationCountry.Value) = "" Then
                Throw New Exception("Please enter a value for each parameter (use '*' for wildcard).")
            End If

            Dim dr As DataRow = mobjDR

            ' Shipment columns are written back only in the same cases in which SetDataRow loaded
            ' them.
            If mstrPricingOrFAK = "FAK" Or mstrRateBaseType = "CzarLite" Then
                dr("DirectOrIndirect") = cboDirectOrIndirect.Text
                dr("MethodOfPayment") = cboMethodOfPayment.Text
                dr("IntrastateOrInterstate") = cboIntrastateOrInterstate.Text
            End If

            dr("OriginPoint") = Trim(txtOriginPoint.Text)
            ' Both the ID and the description are stored, so the row carries the display text
            ' along with the key.
            dr("OriginPointTypeID") = CType(cboOriginPointType.SelectedItem, ComboItem).ID
            dr("OriginPointTypeDescription") = CType(cboOriginPointType.SelectedItem, ComboItem).Value
            dr("OriginPointCountry") = Trim(tfcouOriginCountry.Value)

            dr("DestinationPoint") = Trim(txtDestinationPoint.Text)
            dr("DestinationPointTypeID") = CType(cboDestinationPointType.SelectedItem, ComboItem).ID
            dr("DestinationPointTypeDescription") = CType(cboDestinationPointType.SelectedItem, ComboItem).Value
            dr("DestinationPointCountry") = Trim(tfcouDestinationCountry.Value)
            dr = Nothing

            Modified = False
            ' Setting DialogResult closes the form when it was shown with ShowDialog, and the
            ' caller reads the edited mobjDR.
            DialogResult = DialogResult.OK

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub


    Private Sub chkLaneSpecific_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLaneSpecific.CheckedChanged
        ' Only user clicks act here; the changes made by RateBaseType and SetDataRow happen while
        ' Populating is True.
        If Not Populating Then

            If chkLaneSpecific.Checked = False Then

                ' Unchecking resets all six lane fields to wildcards, with index 0 being "*" in
                ' both type combos. Checking keeps the current values and only enables them again
                ' through UpdateUI.
                txtOriginPoint.Text = "*"
                cboOriginPointType.SelectedIndex = 0
                tfcouOriginCountry.Value = "*"
                txtDestinationPoint.Text = "*"
                cboDestinationPointType.SelectedIndex = 0
                tfcouDestinationCountry.Value = "*"

            End If

            UpdateUI()

        End If
    End Sub

End Class
