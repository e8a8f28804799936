' Lets the user choose one origin pickup and one destination dropoff from a load's stops, then
' writes a bid summary or hands the chosen stop range back to a calling form. The caller builds
' the form with a measurement system, then calls SetBidDataRow and SetLoadDataSet (the data set
' must be present before anything reads stops), and may call AutoPickStops before showing it.
' GetLoadStopScreenIDs turns the two checked stops into an ordered range of stop IDs, which
' OkClick and CalculateMileage both use. Mileage comes from the bid row, the stops' single shared
' order, or the mileage calculator dialog. With Option Compare Text, string comparisons such as
' the item duplicate check ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports TFControls

Public Class frmBidStops
    Inherits frmTFBase

    ''' <summary>
    ''' The bid row that OkClick edits in place. When it is Nothing, OkClick only checks the
    ''' selection and passes the stop IDs and mileage to ReturnForm.
    ''' </summary>
    Private mobjDRBid As DataRow
    Private mobjDRLoadInvoice As DataRow
    ''' <summary>
    ''' Must hold the LoadStops and LoadOrders tables, keyed so Rows.Find works, and the relations
    ''' LoadStopsToLoadStopOrders and LoadOrdersToLoadOrderItems.
    ''' </summary>
    Private mobjDSLoadSet As DataSet
    ''' <summary>
    ''' Compared with "Metric" (case-insensitive) to pick the distance label, and passed on to the
    ''' mileage calculator.
    ''' </summary>
    Private mstrSystemOfMeasurement As String

    Public Sub New(
            ByVal strSystemOfMeasurement As String
        )
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The value is stored before InitializeForm runs, because InitializeForm reads it to
        ' choose the label text.
        mstrSystemOfMeasurement = strSystemOfMeasurement
        InitializeForm()
    End Sub

    Private Sub InitializeForm()
        Try
            TFInitializeForm()

            If mstrSystemOfMeasurement = "Metric" Then
                lnkDistance.Text = "Distance (km):"
            Else
                lnkDistance.Text = "Mileage:"
            End If
            ' The label's caption differs by unit system, so the mileage box is placed 5 pixels
            ' past the label's current right edge rather than at a fixed spot.
            tfdecMileage.Left = lnkDistance.Left + lnkDistance.Width + 5

            ' Both lists get the same six columns: bound field, header text, width, alignment and
            ' a format hint such as "Integer" or "TFDateInt".
            SetupColumnHeaders("Pickups")
            SetupColumnHeaders("Dropoffs")

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' TFClear runs before the columns are added, so calling this again, as SetLoadDataSet does,
    ''' rebuilds the column set from scratch. Any other view name does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strView As String)
        Select Case strView
            Case "Pickups"
                With Me.tflvwPickups
                    .CheckBoxes = True
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("EquipmentTypeDescription", "Equip Type", 80, HorizontalAlignment.Center, "")
                End With

            Case "Dropoffs"
                With Me.tflvwDropoffs
                    .CheckBoxes = True
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
                    .TFAddColumn("EquipmentTypeDescription", "Equip Type", 80, HorizontalAlignment.Center, "")
                End With

        End Select
    End Sub

    ''' <summary>
    ''' A null Mileage becomes 0. AutoPickStops treats 0 as no mileage known and then tries the
    ''' order's mileage.
    ''' </summary>
    Public Sub SetBidDataRow(ByVal objDRBid As DataRow)
        Me.mobjDRBid = objDRBid
        Me.tfdecMileage.Value = Nz(mobjDRBid("Mileage"), 0)
    End Sub

    Public Sub SetLoadInvoiceDataRow(ByVal objDRLoadInvoice As DataRow)
        Me.mobjDRLoadInvoice = objDRLoadInvoice
    End Sub

    ''' <summary>
    ''' Splits LoadStops by the PickupOrDropoff flag: 'P' rows fill the pickup list and 'D' rows
    ''' fill the dropoff list. Rows with any other flag appear in neither list. Items are keyed by
    ''' LoadStopScreenID, which later code reads back through each item's Tag and through GetItem.
    ''' </summary>
    Public Sub SetLoadDataSet(ByVal objDSLoadSet As DataSet)
        Try
            Me.mobjDSLoadSet = objDSLoadSet
            With Me.tflvwPickups
                SetupColumnHeaders("Pickups")
                .SetDataTable(mobjDSLoadSet.Tables("LoadStops").Select("PickupOrDropoff = 'P'"), "LoadStopScreenID")
            End With
            With Me.tflvwDropoffs
                SetupColumnHeaders("Dropoffs")
                .SetDataTable(mobjDSLoadSet.Tables("LoadStops").Select("PickupOrDropoff = 'D'"), "LoadStopScreenID")
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns an order's mileage only when the origin and destination stops each link to exactly
    ''' one order, and that order is the same one. For example, if both link only to order 7, whose
    ''' Mileage is 350, the result is 350. If the destination links to orders 7 and 9, the result is
    ''' 0. A failed lookup is reported and also yields 0.
    ''' </summary>
    Private Function GetMileageFromOrder(ByVal intOriginLoadStopScreenID As Integer, ByVal intDestinationLoadStopScreenID As Integer) As Integer
        Try
            Dim intLoadOrderScreenID As Integer
            Dim drChildRows() As DataRow

            drChildRows = mobjDSLoadSet.Tables("LoadStops").Rows.Find(intOriginLoadStopScreenID).GetChildRows("LoadStopsToLoadStopOrders")
            If drChildRows.Length <> 1 Then
                'We should only have one child row.
                Return 0
            End If
            intLoadOrderScreenID = drChildRows(0)("LoadOrderScreenID")

            drChildRows = mobjDSLoadSet.Tables("LoadStops").Rows.Find(intDestinationLoadStopScreenID).GetChildRows("LoadStopsToLoadStopOrders")
            If drChildRows.Length <> 1 Then
                'We should only have one child row.
                Return 0
            End If
            ' CInt is needed because the child row value is an Object, while the saved ID is an
            ' Integer.
            If intLoadOrderScreenID <> CInt(drChildRows(0)("LoadOrderScreenID")) Then
                'The stop is from a different order than the origin, can't import mileage.
                Return 0
            End If

            Return Nz(mobjDSLoadSet.Tables("LoadOrders").Rows.Find(intLoadOrderScreenID)("Mileage"), 0)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when there is exactly one pickup and one dropoff and OkClick accepts them,
    ''' so the caller can skip showing the dialog. Otherwise it pre-checks the first pickup and the
    ''' last dropoff and returns False. Errors are rethrown to the caller instead of being shown
    ''' here.
    ''' </summary>
    Public Function AutoPickStops() As Boolean
        Try
            With Me
                If .tflvwPickups.Items.Count = 1 And .tflvwDropoffs.Items.Count = 1 Then
                    'Only one pickup and one dropoff,
                    'therefore no choice between stops, no need to ask!
                    .tflvwPickups.Items(0).Checked = True
                    ' These checks are usually made before the form is shown. The ItemCheck
                    ' handler skips its work until HasBeenShown is set, so they do not mark the
                    ' form modified.
                    .tflvwDropoffs.Items(0).Checked = True
                    ' Mileage already loaded from the bid row is kept. The order's mileage is
                    ' tried only when the box still holds 0.
                    If .tfdecMileage.Value = 0 Then
                        .tfdecMileage.Value = GetMileageFromOrder(CInt(.tflvwPickups.Items(0).Tag), CInt(.tflvwDropoffs.Items(0).Tag))
                    End If
                    ' Both sources gave 0, so the user decides whether to open the mileage
                    ' calculator.
                    If .tfdecMileage.Value = 0 Then
                        If MsgBox("Calculate mileage?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.Yes Then
                            CalculateMileage()
                        End If
                    End If
                    'OK Click if selection is consistent, thus auto-accepting!
                    Return OkClick()
                Else
                    If .tflvwPickups.Items.Count > 0 Then
                        .tflvwPickups.Items(0).Checked = True
                    End If
                    If .tflvwDropoffs.Items.Count > 0 Then
                        ' The last dropoff is chosen as the default destination, so the initial
                        ' range covers as many stops as the list order allows.
                        .tflvwDropoffs.Items(.tflvwDropoffs.Items.Count - 1).Checked = True
                    End If
                    Return False
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Validates the selection and, when a bid row is set, copies the origin and destination
    ''' details, counts, pickup totals, stopoff notes and order line items into it. Returns False
    ''' after any validation or runtime error, which the called methods and the Catch show as
    ''' messages.
    ''' </summary>
    Private Function OkClick() As Boolean
        Dim drLoadStop As DataRow
        Dim drLoadStopOrder As DataRow
        Dim aryLoadOrderScreenIDs As New ArrayList
        Try
            Dim drLoadOrder As DataRow
            Dim blnFound As Boolean
            Dim intLoadOrderScreenID As Integer
            Dim strPreviousOrderScreenIDs As String
            Dim intLoadStopScreenIDs() As Integer
            Dim intNumberOfStops As Integer = 0
            Dim decActualWeight As Decimal : decActualWeight = 0
            Dim decDimWeight As Decimal : decDimWeight = 0
            Dim intPieces As Integer = 0
            Dim intPallets As Integer = 0
            Dim decCube As Decimal = 0

            ' Nothing or an empty array means the selection was invalid or the range was empty.
            ' GetLoadStopScreenIDs has already shown any message it raised.
            intLoadStopScreenIDs = GetLoadStopScreenIDs()
            If intLoadStopScreenIDs Is Nothing OrElse intLoadStopScreenIDs.Length = 0 Then
                Return False
            End If

            ' Validation-only mode: the caller receives the ordered stop IDs and the current
            ' mileage, and no bid fields change.
            If mobjDRBid Is Nothing Then
                'Method may be called just to validate the stop selection.
                ReturnForm.SetLoadStopsArray(intLoadStopScreenIDs, Me.tfdecMileage.Value)
                Return True
            End If

            With mobjDRBid
                ' Null comments become an empty string so the comparisons and appends below work
                ' on text.
                .Item("Comments") = Nz(.Item("Comments"))
                If Me.tflvwPickups.CheckedItems.Count = 1 Then
                    ' The range begins at the checked pickup's sequence, so the first ID is the
                    ' origin. GetItem looks up the list's source row by its string key.
                    drLoadStop = Me.tflvwPickups.GetItem(CStr(intLoadStopScreenIDs(0)))
                    .Item("OriginName") = drLoadStop("StopName")
                    .Item("OriginStreet") = drLoadStop("StopStreet")
                    .Item("OriginCity") = drLoadStop("StopCity")
                    .Item("OriginState") = drLoadStop("StopState")
                    .Item("OriginZip") = drLoadStop("StopZip")
                    .Item("OriginCountry") = drLoadStop("StopCountry")
                    .Item("OriginAddress") = drLoadStop("StopAddress")
                    .Item("PickupRequestedDateTimeBegin") = drLoadStop("PickupOrDropoffDateTimeBegin")
                    .Item("PickupRequestedDateTimeBeginInt") = drLoadStop("PickupOrDropoffDateTimeBeginInt")
                    .Item("PickupRequestedDateTimeBeginTime") = drLoadStop("PickupOrDropoffDateTimeBeginTime")
                    .Item("PickupRequestedDateTimeEnd") = drLoadStop("PickupOrDropoffDateTimeEnd")
                    .Item("PickupRequestedDateTimeEndInt") = drLoadStop("PickupOrDropoffDateTimeEndInt")
                    .Item("PickupRequestedDateTimeEndTime") = drLoadStop("PickupOrDropoffDateTimeEndTime")
                End If
                If Me.tflvwDropoffs.CheckedItems.Count = 1 Then
                    ' The range ends at the checked dropoff's sequence, so the last ID is the
                    ' destination.
                    drLoadStop = Me.tflvwDropoffs.GetItem(CStr(intLoadStopScreenIDs(intLoadStopScreenIDs.Length - 1)))
                    .Item("DestinationName") = drLoadStop("StopName")
                    .Item("DestinationStreet") = drLoadStop("StopStreet")
                    .Item("DestinationCity") = drLoadStop("StopCity")
                    .Item("DestinationState") = drLoadStop("StopState")
                    .Item("DestinationZip") = drLoadStop("StopZip")
                    .Item("DestinationCountry") = drLoadStop("StopCountry")
                    .Item("DestinationAddress") = drLoadStop("StopAddress")
                    .Item("DropoffRequestedDateTimeBegin") = drLoadStop("PickupOrDropoffDateTimeBegin")
                    .Item("DropoffRequestedDateTimeBeginInt") = drLoadStop("PickupOrDropoffDateTimeBeginInt")
                    .Item("DropoffRequestedDateTimeBeginTime") = drLoadStop("PickupOrDropoffDateTimeBeginTime")
                    .Item("DropoffRequestedDateTimeEnd") = drLoadStop("PickupOrDropoffDateTimeEnd")
                    .Item("DropoffRequestedDateTimeEndInt") = drLoadStop("PickupOrDropoffDateTimeEndInt")
                    .Item("DropoffRequestedDateTimeEndTime") = drLoadStop("PickupOrDropoffDateTimeEndTime")
                End If
                ' Walks the range in stop-sequence order. Every stop adds to NumberOfStops, but
                ' only pickups add to the weight, piece, pallet and cube totals. For example, with
                ' sequences 2 to 4, where 2 is a pickup of 1000 and 3 is a pickup of 500, the
                ' result is NumberOfStops 3 and ActualWeight 1500.
                For intIndex As Integer = 0 To intLoadStopScreenIDs.Length - 1
                    drLoadStop = mobjDSLoadSet.Tables("LoadStops").Rows.Find(intLoadStopScreenIDs(intIndex))
                    ' Only stops strictly between the origin and the destination get a "Stopoff in
                    ' City, ST Zip" line. A two-stop range adds no line.
                    If intIndex <> 0 And intIndex <> intLoadStopScreenIDs.Length - 1 Then
                        'Record a comment for any stop offs:
                        If .Item("Comments") = "" Then
                            .Item("Comments") = "Stopoff in " & Nz(drLoadStop("StopCity")) & ", " & Nz(drLoadStop("StopState")) & " " & Nz(drLoadStop("StopZip"))
                        Else
                            .Item("Comments") &= vbCrLf & "Stopoff in " & Nz(drLoadStop("StopCity")) & ", " & Nz(drLoadStop("StopState")) & " " & Nz(drLoadStop("StopZip"))
                        End If
                    End If
                    intNumberOfStops += 1
                    If drLoadStop("PickupOrDropoff") = "P" Then
                        'Add this up for the bid summarized loose weights etc.
                        decActualWeight += Nz(drLoadStop("TotalActualWeight"), 0)
                        decDimWeight += Nz(drLoadStop("TotalDimWeight"), 0)
                        intPieces += Nz(drLoadStop("TotalPieces"), 0)
                        intPallets += Nz(drLoadStop("TotalPallets"), 0)
                        decCube += Nz(drLoadStop("TotalCube"), 0)
                    End If
                    ' Gathers the distinct order IDs linked to any stop in the range, checking
                    ' against those already collected before adding.
                    For Each drLoadStopOrder In drLoadStop.GetChildRows("LoadStopsToLoadStopOrders")
                        blnFound = False
                        For Each intLoadOrderScreenID In aryLoadOrderScreenIDs
                            If intLoadOrderScreenID = drLoadStopOrder("LoadOrderScreenID") Then
                                blnFound = True
                                Exit For
                            End If
                        Next
                        If Not blnFound Then
                            aryLoadOrderScreenIDs.Add(drLoadStopOrder("LoadOrderScreenID"))
                        End If
                    Next
                    ' The totals are written on every pass, so the bid holds the final sums after
                    ' the last stop.
                    .Item("NumberOfStops") = intNumberOfStops
                    .Item("ActualWeight") = decActualWeight
                    .Item("DimWeight") = decDimWeight
                    .Item("Pieces") = intPieces
                    .Item("Pallets") = intPallets
                    .Item("Cube") = decCube
                Next
            End With
            ' Joins the order IDs with commas for the IN filter below. For example, orders 7 and 9
            ' give "LoadOrderScreenID IN (7,9)".
            strPreviousOrderScreenIDs = ""
            For Each intLoadOrderScreenID In aryLoadOrderScreenIDs
                If strPreviousOrderScreenIDs = "" Then
                    strPreviousOrderScreenIDs = intLoadOrderScreenID
                Else
                    strPreviousOrderScreenIDs &= "," & intLoadOrderScreenID
                End If
            Next

            If strPreviousOrderScreenIDs <> "" Then
                ' Next pull together any comments/items from previous orders so that they are recorded.
                Dim drLoadOrders() As DataRow
                Dim drLoadOrderItem As DataRow
                Dim aryItems As ArrayList
                Dim strItemList As String
                Dim strItem As String
                drLoadOrders = mobjDSLoadSet.Tables("LoadOrders").Select("LoadOrderScreenID IN (" & strPreviousOrderScreenIDs & ")")
                aryItems = New ArrayList
                For Each drLoadOrder In drLoadOrders
                    For Each drLoadOrderItem In drLoadOrder.GetChildRows("LoadOrdersToLoadOrderItems")
                        ' Each item's text is its code, a space and its description. Either part
                        ' may be missing. Text that is empty or repeats an earlier entry, ignoring
                        ' case, is skipped.
                        strItem = Nz(drLoadOrderItem("ItemCode"))
                        If Nz(drLoadOrderItem("ItemDescription")) <> "" Then
                            If strItem <> "" Then strItem &= " "
                            strItem &= drLoadOrderItem("ItemDescription")
                        End If
                        blnFound = False
                        For Each strItemList In aryItems
                            If strItemList = strItem Then blnFound = True
                        Next
                        If Not blnFound Then
                            If strItem <> "" Then
                                aryItems.Add(strItem)
                            End If
                        End If

                    Next
                Next
                ' All distinct items are joined with ", " into one sentence, placed on a new line
                ' when the bid already has comments.
                If aryItems.Count > 0 Then
                    With mobjDRBid
                        If .Item("Comments") <> "" Then
                            .Item("Comments") &= vbCrLf
                        End If
                        strItemList = ""
                        For Each strItem In aryItems
                            If strItemList <> "" Then
                                strItemList &= ", "
                            End If
                            strItemList &= strItem
                        Next
                        strItemList = "The following line items for this bid request are: " & strItemList
                        .Item("Comments") = .Item("Comments") & strItemList
                    End With
                End If
            End If

            Return True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False
        Finally
            ' Clears the local references whether the method succeeded or failed.
            drLoadStopOrder = Nothing
            aryLoadOrderScreenIDs = Nothing
            drLoadStop = Nothing
        End Try
    End Function


    ''' <summary>
    ''' The dialog closes with OK only when OkClick succeeds. On failure it stays open, because
    ''' OkClick has already shown the reason.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        If OkClick() Then
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Makes each list behave as single-select: checking an item unchecks every other item in the
    ''' same list. Populating is set while unchecking so the nested ItemCheck events skip this
    ''' logic. The Finally block restores its earlier value. Because Option Strict is Off,
    ''' sender.HasBeenShown and sender.Items are resolved at run time.
    ''' </summary>
    Private Sub tflvw_ItemCheck(ByVal sender As System.Object, ByVal e As ItemCheckEventArgs) Handles tflvwPickups.ItemCheck, tflvwDropoffs.ItemCheck
        Dim litem As ListViewItem
        Dim blnPopulateOrg As Boolean
        Try
            blnPopulateOrg = Populating
            If Not Populating And sender.HasBeenShown Then
                Modify()
                If e.NewValue = CheckState.Checked Then
                    Populating = True
                    For Each litem In sender.Items
                        If litem IsNot sender.Items(e.Index) Then
                            litem.Checked = False
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        Finally
            litem = Nothing
            Populating = blnPopulateOrg
        End Try
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Try
            MyBase.OnResize(e)
            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' The frames fill the client width, with a left margin on both sides. The lists
                ' keep their own inset inside the frames, and the two links sit right-aligned 8
                ' pixels apart.
                Me.fraPickups.Width = Me.ClientRectangle.Width - (Me.fraPickups.Left * 2)
                Me.tflvwPickups.Width = Me.fraPickups.Width - (Me.tflvwPickups.Left * 2)
                Me.fraDropoffs.Width = Me.fraPickups.Width
                Me.tflvwDropoffs.Width = Me.fraDropoffs.Width - (Me.tflvwDropoffs.Left * 2)
                Me.lnkCancel.Left = Me.ClientRectangle.Width - Me.lnkCancel.Width - 8
                Me.lnkOk.Left = Me.lnkCancel.Left - Me.lnkOk.Width - 8
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                Dim intTemp As Integer
                Me.lnkOk.Top = Me.ClientRectangle.Height - lnkOk.Height - 8
                Me.lnkCancel.Top = Me.lnkOk.Top
                Me.lnkDistance.Top = Me.lnkOk.Top
                Me.tfdecMileage.Top = Me.lnkOk.Top
                ' The space between the frame tops and the OK link is split evenly between the two
                ' frames, with 8-pixel gaps. For example, lnkOk.Top 400 and fraPickups.Top 10 give
                ' 390, so each frame is 187 high and the dropoff frame's top is 205.
                intTemp = Me.lnkOk.Top - Me.fraPickups.Top
                Me.fraPickups.Height = CInt(intTemp / 2 - 8)
                Me.fraDropoffs.Height = CInt(intTemp / 2 - 8)
                Me.fraDropoffs.Top = Me.fraPickups.Top + Me.fraPickups.Height + 8
                Me.tflvwPickups.Height = Me.fraPickups.Height - (Me.tflvwPickups.Top * 2)
                Me.tflvwDropoffs.Height = Me.fraDropoffs.Height - (Me.tflvwDropoffs.Top * 2)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Clearing Modified first means the base closing logic sees no pending changes from this
        ' dialog.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

    Private Function GetLoadStopScreenIDs() As Integer()
        'Returns the loadstop screen IDs from the checked origin through the checked destination, by stop sequence.
        Dim intLoadStopScreenIDs() As Integer
        Dim intSequenceA As Integer
        Dim intSequenceB As Integer
        Dim intLoadStopScreenIDA As Integer
        Dim intLoadStopScreenIDB As Integer
        Dim drLoadStops() As DataRow
        Dim intIndex As Integer

        Try


            ' Validation failures are thrown as exceptions so that the Catch below shows the
            ' message and returns Nothing.
            If Me.tflvwPickups.CheckedItems.Count = 0 Then
                Throw New Exception("Please select an origin.")
            End If

            If Me.tflvwDropoffs.CheckedItems.Count = 0 Then
                Throw New Exception("Please select an destination.")
            End If

            If Me.tflvwPickups.CheckedItems.Count > 1 Then
                Throw New Exception("Please check one pickup as the origin.")
            End If
            If Me.tflvwDropoffs.CheckedItems.Count > 1 Then
                Throw New Exception("Please check one dropoff as the destination.")
            End If

            intLoadStopScreenIDA = CInt(Me.tflvwPickups.CheckedItems(0).Tag)
            ' A missing StopSequence becomes 0, which makes the method return Nothing without
            ' showing any message.
            intSequenceA = Nz(mobjDSLoadSet.Tables("LoadStops").Rows.Find(intLoadStopScreenIDA).Item("StopSequence"), 0)
            intLoadStopScreenIDB = CInt(Me.tflvwDropoffs.CheckedItems(0).Tag)
            intSequenceB = Nz(mobjDSLoadSet.Tables("LoadStops").Rows.Find(intLoadStopScreenIDB).Item("StopSequence"), 0)

            If intSequenceA <> 0 And intSequenceB <> 0 Then
                ' Selects every stop, pickup or dropoff, whose sequence lies between the origin's
                ' and the destination's, inclusive and sorted. For example, pickup 2 and dropoff 5
                ' give stops 2, 3, 4 and 5. If the pickup's sequence is after the dropoff's, no
                ' rows match and an empty array is returned.
                drLoadStops = mobjDSLoadSet.Tables("LoadStops").Select("(StopSequence>=" & intSequenceA.ToString & ") AND (StopSequence<=" & intSequenceB.ToString & ")", "StopSequence")
                ReDim intLoadStopScreenIDs(drLoadStops.Length - 1)
                For intIndex = 0 To drLoadStops.Length - 1
                    intLoadStopScreenIDs(intIndex) = drLoadStops(intIndex).Item("LoadStopScreenID")
                Next

            End If
            Return intLoadStopScreenIDs

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return Nothing

        Finally
            drLoadStops = Nothing
        End Try
    End Function

    Private Sub lnkDistance_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDistance.LinkClicked
        CalculateMileage()
    End Sub

    ''' <summary>
    ''' Sends the zip codes of the selected stop range to the mileage calculator dialog, numbered
    ''' from 1, and shows the dialog modally with this form as its ReturnForm. An OK result marks
    ''' this form modified. The Finally block disposes the dialog and refreshes the UI, even when an
    ''' error occurs.
    ''' </summary>
    Private Function CalculateMileage() As Boolean
        Dim fMileageCalculator As frmMileageCalculator
        Dim drLoadStop As DataRow
        Try
            Dim blnSynch As Boolean
            Dim intStopIndex As Integer
            Dim intLoadStopScreenIDs() As Integer

            intLoadStopScreenIDs = GetLoadStopScreenIDs()

            fMileageCalculator = New frmMileageCalculator
            With fMileageCalculator
                .SystemOfMeasurement = mstrSystemOfMeasurement

                blnSynch = False
                For intStopIndex = 0 To intLoadStopScreenIDs.Length - 1
                    drLoadStop = mobjDSLoadSet.Tables("LoadStops").Rows.Find(intLoadStopScreenIDs(intStopIndex))
                    .SetStopZipCode(intStopIndex + 1, Nz(drLoadStop("StopZip")))
                    blnSynch = True
                Next
                ' An automatic calculation runs only when at least one stop zip was supplied.
                If blnSynch Then
                    .CalculateMileage()
                End If

                .ReturnForm = Me
                If .ShowDialog(pfrmMDIMain) = Windows.Forms.DialogResult.OK Then
                    Modified = True
                End If


            End With

            Return True

        Catch ex As Exception
            ShowErrorMsg(ex, False)
            Return False

        Finally
            If fMileageCalculator IsNot Nothing Then
                fMileageCalculator.Dispose()
            End If
            fMileageCalculator = Nothing
            drLoadStop = Nothing
            UpdateUI()
        End Try
    End Function

    ''' <summary>
    ''' Public way to set the mileage from outside: it updates the box, marks the form modified and
    ''' refreshes the UI.
    ''' </summary>
    Public WriteOnly Property Mileage As Decimal
        Set(value As Decimal)
            tfdecMileage.Value = value
            Modify()
            UpdateUI()
        End Set
    End Property
End Class
