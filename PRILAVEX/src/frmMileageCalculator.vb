' Collects two or more ZIP or postal codes, sends them with a route type and toll choice to a
' remote system-utilities service, and shows the total distance, a row per leg and an optional map
' image. Stops come either from four typed boxes ("Manual" mode) or from the checked rows of a
' load-stop list ("LoadStops" mode, set by SetLoadStops). UpdateUI shows the panel for the mode,
' and OnResize lays out whichever panel is visible. The stop links open a ZIP search form with
' this form as its ReturnForm and record which box to fill for the ZipCode property. Option
' Compare Text makes the mode and unit string comparisons case-insensitive.
Option Compare Text

Imports System.IO
Imports System.ComponentModel

Partial Public Class frmMileageCalculator
    Inherits frmTFBase

    ''' <summary>
    ''' Set on first activation so that focus moves to the first stop box only once.
    ''' </summary>
    Private mbActivated As Boolean
    ''' <summary>
    ''' Expected to be "English" or "Metric". It drives the leg column headers, the result label and
    ''' the km conversion, and CalculateMileage rejects any other value.
    ''' </summary>
    Private mstrSystemOfMeasurement As String
    ''' <summary>
    ''' Total from the last calculation, in miles or km depending on the measurement system, handed
    ''' to ReturnForm by the Ok link. It is zero until a calculation has run.
    ''' </summary>
    Private mdecMileage As Decimal
    ''' <summary>
    ''' Stop box (1-4) whose lookup link was clicked last; the ZipCode setter uses it to choose the
    ''' box.
    ''' </summary>
    Private mintStopIndex As Integer
    ''' <summary>
    ''' Defaults to True, so the Ok/Cancel links show and OnResize leaves room for them below the
    ''' tabs.
    ''' </summary>
    Private mblnOkCancelEnabled As Boolean = True
    ''' <summary>
    ''' Either "Manual" or "LoadStops". It chooses the visible panel, where CalculateMileage gets
    ''' its stops, and the wording of the too-few-stops message.
    ''' </summary>
    Private mstrDisplayMode As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()

    End Sub

    ''' <summary>
    ''' Clears and rebuilds the columns of the named list view; any other name does nothing.
    ''' </summary>
    Private Sub SetupColumnHeaders(ByVal strListView As String)

        Select Case strListView
            Case "tflvwLegs"
                With tflvwLegs
                    .TFClear()
                    .TFAddColumn("LegNumber", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("Direction", "Direction", 65, HorizontalAlignment.Center, "")
                    ' Only the header text depends on units here; CalculateMileage converts the
                    ' values themselves.
                    If mstrSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("Distance", "Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(1)")
                    Else
                        .TFAddColumn("Distance", "Mileage", 80, HorizontalAlignment.Center, "Decimal(1)")
                    End If
                    .TFAddColumn("State", "State", 40, HorizontalAlignment.Left, "")
                    .TFAddColumn("Route", "Route", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("TripTo", "To", 120, HorizontalAlignment.Left, "")
                    If mstrSystemOfMeasurement = "Metric" Then
                        .TFAddColumn("TripDistance", "Trip Distance (Km)", 80, HorizontalAlignment.Center, "Decimal(1)")
                    Else
                        .TFAddColumn("TripDistance", "Trip Mileage", 80, HorizontalAlignment.Center, "Decimal(1)")
                    End If
                    .TFAddColumn("TripTime", "Time", 60, HorizontalAlignment.Left, "")

                End With

            Case "tflvwLoadStops"
                With tflvwLoadStops
                    .TFClear()
                    .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
                    .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
                    .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
                    .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
                    .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
                    .TFAddColumn("StopZip", "Zip/Post", 70, HorizontalAlignment.Center, "")

                End With
        End Select

    End Sub

    ''' <summary>
    ''' This proc formats the form controls based on the display mode.
    ''' </summary>
    Public Overrides Sub UpdateUI()

        ' In each mode exactly one stop panel is visible; any other mode value hides both panels.
        MyBase.UpdateUI()
        panMultiStop.Visible = (mstrDisplayMode = "Manual")
        panLoadStops.Visible = (mstrDisplayMode = "LoadStops")

    End Sub

    ''' <summary>
    ''' Sets the defaults before the headers are built, because SetupColumnHeaders reads the
    ''' measurement system. Setting SystemOfMeasurement later rebuilds the leg headers.
    ''' </summary>
    Private Sub InitializeForm()

        MyBase.TFInitializeForm()

        'Just in case
        mstrSystemOfMeasurement = "English"
        mstrDisplayMode = "Manual"

        lblResults.Text = ""

        Call SetupColumnHeaders("tflvwLegs")
        Call SetupColumnHeaders("tflvwLoadStops")

        ' Every load stop gets a checkbox so the user can choose which stops go into the
        ' calculation.
        tflvwLoadStops.CheckBoxes = True

    End Sub

    Protected Overloads Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
    End Sub

    Public Property SystemOfMeasurement() As String
        Get
            SystemOfMeasurement = mstrSystemOfMeasurement
        End Get
        Set(ByVal Value As String)
            mstrSystemOfMeasurement = Value
            ' The leg headers name the unit, so they are built again for it.
            Call SetupColumnHeaders("tflvwLegs")
        End Set
    End Property

    ''' <summary>
    ''' The strCountry argument is not used. The value goes to the stop box chosen by the lookup
    ''' link that was clicked last.
    ''' </summary>
    Public WriteOnly Property ZipCode(ByVal strCountry As String) As String
        Set(ByVal Value As String)
            Dim txtStop As TextBox

            Select Case mintStopIndex
                Case 1 : txtStop = txtStop1
                Case 2 : txtStop = txtStop2
                Case 3 : txtStop = txtStop3
                Case 4 : txtStop = txtStop4
            End Select

            txtStop.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-empty array switches to LoadStops mode, binds the rows keyed by LoadStopScreenID and
    ''' checks every item, so all stops count by default. An empty array returns the form to Manual
    ''' mode.
    ''' </summary>
    Public Sub SetLoadStops(ByVal objDRStops() As DataRow)

        Try

            If objDRStops.Length > 0 Then

                mstrDisplayMode = "LoadStops"

                tflvwLoadStops.SetDataTable(objDRStops, "LoadStopScreenID")
                For Each objLI As ListViewItem In tflvwLoadStops.Items
                    objLI.Checked = True
                Next

            Else
                mstrDisplayMode = "Manual"
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            ' Runs even if loading fails, so the visible panel always matches the mode that was
            ' set.
            Call UpdateUI()
        End Try

    End Sub

    ''' <summary>
    ''' Lets a caller fill a stop box by number. An index outside 1-4 leaves every box unchanged,
    ''' and because that Exit Sub is inside Try, the Finally still runs UpdateUI.
    ''' </summary>
    Public Sub SetStopZipCode(ByVal intStopIndex As Integer, ByVal strZip As String)

        Try
            Dim txtStop As TextBox

            Select Case intStopIndex
                Case 1 : txtStop = txtStop1
                Case 2 : txtStop = txtStop2
                Case 3 : txtStop = txtStop3
                Case 4 : txtStop = txtStop4
                Case Else : Exit Sub
            End Select

            txtStop.Text = strZip

        Catch ex As System.Exception
            ShowErrorMsg(ex, False)
        Finally
            Call UpdateUI()
        End Try

    End Sub

    Private Sub lnkCalculate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCalculate.LinkClicked

        CalculateMileage()

    End Sub

    ''' <summary>
    ''' Hiding the links and re-running layout lets the tab control take the space the links used.
    ''' </summary>
    Public Property OkCancelEnabled() As Boolean
        Get
            Return mblnOkCancelEnabled
        End Get
        Set(ByVal Value As Boolean)
            mblnOkCancelEnabled = Value
            lnkCancel.Visible = Value
            lnkOk.Visible = Value
            OnResize(New EventArgs())
        End Set
    End Property

    ''' <summary>
    ''' Builds the ordered stop list for the current mode and requires at least two stops. It then
    ''' calls the service, converts the results to km when metric, binds the legs, and replaces the
    ''' map image.
    ''' </summary>
    Public Sub CalculateMileage()

        Dim objUtil As BridaLin.ISystemUtilities
        Dim objDS As DataSet
        Dim objDR As DataRow
        Dim strRoute As String
        Dim blnReduceTolls As Boolean
        Dim intIndex As Integer
        Dim alZips As Collection
        Dim arrZips() As String
        Dim strZip As String

        Try

            Cursor.Current = Cursors.WaitCursor

            ' The service is resolved through the remoting helper by the assembly-qualified
            ' interface name.
            objUtil = CType(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

            If radTypeShortest.Checked Then
                strRoute = "Shortest"
            ElseIf radTypePractical.Checked Then
                strRoute = "Practical"
            ElseIf radTypeInterstate.Checked Then
                strRoute = "Interstate"
            End If

            blnReduceTolls = radReduceTollsYes.Checked

            'Get the zip codes as an array.
            alZips = New Collection
            ' Non-empty boxes are taken in order 1 to 4 and blanks are skipped, so filling boxes 1
            ' and 3 gives two stops.
            If mstrDisplayMode = "Manual" Then
                If txtStop1.Text <> "" Then
                    Call alZips.Add(txtStop1.Text)
                End If

                If txtStop2.Text <> "" Then
                    Call alZips.Add(txtStop2.Text)
                End If

                If txtStop3.Text <> "" Then
                    Call alZips.Add(txtStop3.Text)
                End If

                If txtStop4.Text <> "" Then
                    Call alZips.Add(txtStop4.Text)
                End If
            ElseIf mstrDisplayMode = "LoadStops" Then
                Dim objItem As ListViewItem
                ' Checked items are taken in list order, and each item's Tag finds its DataRow. A
                ' single checked stop without a zip aborts the whole calculation.
                For Each objItem In tflvwLoadStops.Items
                    If objItem.Checked Then
                        objDR = tflvwLoadStops.GetItem(CStr(objItem.Tag))
                        If Nz(objDR("StopZip")) = "" Then
                            Throw New Exception("One or more selected stops does not have a valid zip/post code.")
                        End If
                        Call alZips.Add(objDR("StopZip"))
                    End If
                Next objItem
            End If
            ' Copies the 1-based Collection into a 0-based array; with no stops, ReDim to -1 gives
            ' an empty array.
            ReDim arrZips(alZips.Count - 1)
            intIndex = 0
            For Each strZip In alZips
                arrZips(intIndex) = strZip
                intIndex += 1
            Next strZip

            ' Fewer than two stops are rejected before the remote call, with a message worded for
            ' the current mode.
            If intIndex < 2 Then
                If mstrDisplayMode = "Manual" Then
                    Throw New Exception("You must enter at least two zip codes for mileage calculation.")
                ElseIf mstrDisplayMode = "LoadStops" Then
                    Throw New Exception("You must select at least two stops for mileage calculation.")
                End If
            End If

            objDS = objUtil.CalculateMileage(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, arrZips, strRoute, blnReduceTolls, pobjUser.UserName)

            ' The service returns the total in miles in the first MileageCalculation row.
            mdecMileage = CDec(objDS.Tables("MileageCalculation").Rows(0).Item("Mileage"))

            If mstrSystemOfMeasurement = "English" Then
                lblResults.Text = "Total Mileage: " & FormatNumber(mdecMileage, 1)
            ElseIf mstrSystemOfMeasurement = "Metric" Then
                ' Example: 100 miles becomes 160.9347 and is shown as "Total Distance (km):
                ' 160.9".
                mdecMileage = CDec(mdecMileage * 1.609347)
                lblResults.Text = "Total Distance (km): " & FormatNumber(mdecMileage, 1)
            Else
                Throw New Exception("Measurement system '" & mstrSystemOfMeasurement & "' is not currently supported.")
            End If

            If mstrSystemOfMeasurement = "Metric" Then
                ' Leg distances are converted in place before binding, so the list matches its km
                ' headers.
                For Each objDR In objDS.Tables("MileageCalculationLegs").Rows
                    'Multiply the mileage by 1.609347 to get a rough conversion from miles to km.
                    objDR("Distance") = objDR("Distance") * 1.609347
                    objDR("TripDistance") = objDR("TripDistance") * 1.609347
                Next objDR
            End If

            tflvwLegs.SetDataTable(objDS.Tables("MileageCalculationLegs"), "LegNumber")

            'Setup the map image
            If picMap.Image IsNot Nothing Then
                picMap.Image.Dispose()
            End If
            picMap.Image = Nothing

            ' Nz treats a database null as Nothing, so a row without a map simply leaves the
            ' picture empty.
            If Nz(objDS.Tables("MileageCalculation").Rows(0).Item("MapImage"), Nothing) IsNot Nothing Then
                Dim arrBytes() As Byte
                Dim objStream As MemoryStream

                arrBytes = objDS.Tables("MileageCalculation").Rows(0).Item("MapImage")
                ' The stream is not closed because Image.FromStream needs its stream to stay open
                ' for the image's lifetime.
                objStream = New MemoryStream(arrBytes)
                picMap.Image = Image.FromStream(objStream)
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            'Free any object references
            objUtil = Nothing
            If objDS IsNot Nothing Then objDS.Dispose()
            objDS = Nothing

            ' Layout runs again after each attempt because lblResults is right-aligned from its
            ' own width, which the new text may change.
            Cursor.Current = Cursors.Default
            Call OnResize(New EventArgs())
        End Try

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked

        ' Passes the last total back to the caller, then clears Modified so closing does not ask
        ' to save.
        ReturnForm.Mileage = mdecMileage
        'Override the modified property - this prevents the user from being prompted to save info on close
        Modified = False
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' Closes without passing any mileage back.
        Modified = False
        Close()

    End Sub

    ''' <summary>
    ''' Width and height are laid out separately, each only when the size recorded by the base form
    ''' is at least the minimum. Errors are swallowed so layout never interrupts the user.
    ''' </summary>
    Protected Overloads Overrides Sub OnResize(ByVal e As EventArgs)

        Try

            Call MyBase.OnResize(e)

            ' The tab width is set first because the legs list, map and Ok/Cancel links are all
            ' placed from it.
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                'Resize width of child controls here
                tabMain.Width = Me.ClientRectangle.Width - (tabMain.Left * 2)
                tflvwLegs.Width = tabMain.Width - (tflvwLegs.Left * 2)
                picMap.Width = tabMain.Width - (picMap.Left * 2)

                lnkCancel.Left = tabMain.Left + tabMain.Width - lnkCancel.Width
                lnkOk.Left = lnkCancel.Left - lnkOk.Width - 5
                ' The Calculate link is pinned to the right edge, and the visible stop panel
                ' stretches up to it.
                lnkCalculate.Left = Me.ClientRectangle.Width - lnkCalculate.Width - 5
                lblResults.Left = tflvwLegs.Left + tflvwLegs.Width - lblResults.Width

                If panMultiStop.Visible Then
                    panMultiStop.Left = 2
                    panMultiStop.Width = lnkCalculate.Left - panMultiStop.Left - 2
                ElseIf panLoadStops.Visible Then
                    panLoadStops.Left = 2
                    panLoadStops.Width = lnkCalculate.Left - panLoadStops.Left - 2
                    tflvwLoadStops.Width = panLoadStops.Width - (tflvwLoadStops.Left * 2)
                End If
            End If

            If ResizeFormHeight >= Me.MinimumSize.Height Then
                'Resize height of child controls here

                If panMultiStop.Visible Then
                    ' Rows stack from the top: the stop panel at 3, the options panel 3 pixels
                    ' below it, and the tabs 3 pixels below the options.
                    panMultiStop.Top = 3
                    panHeaderOptions.Left = panMultiStop.Left
                    panHeaderOptions.Top = panMultiStop.Top + panMultiStop.Height + 3
                ElseIf panLoadStops.Visible Then
                    panLoadStops.Top = 3
                    panHeaderOptions.Left = panLoadStops.Left
                    panHeaderOptions.Top = panLoadStops.Top + panLoadStops.Height + 3
                End If
                lblResults.Top = panHeaderOptions.Top

                tabMain.Top = panHeaderOptions.Top + panHeaderOptions.Height + 3

                lnkCancel.Top = Me.ClientRectangle.Height - lnkCancel.Height - 8
                lnkOk.Top = lnkCancel.Top

                ' With Ok/Cancel shown, the tabs end above the links with two 8-pixel gaps;
                ' without them, the tabs reach to 8 pixels above the bottom.
                If OkCancelEnabled Then
                    tabMain.Height = Me.ClientRectangle.Height - tabMain.Top - lnkCancel.Height - 8 - 8
                Else
                    tabMain.Height = Me.ClientRectangle.Height - tabMain.Top - 8
                End If

                tflvwLegs.Height = tabMain.Height - (tflvwLegs.Top * 2)
                picMap.Height = tabMain.Height - (picMap.Top * 2)
            End If

        Catch ex As System.Exception
            'Suppress the error message.
        End Try

    End Sub

    ''' <summary>
    ''' The empty override never calls the base OnClosing, so the base class's closing handling and
    ''' the Closing event do not run for this form.
    ''' </summary>
    Protected Overloads Overrides Sub OnClosing(ByVal e As CancelEventArgs)

    End Sub

    ''' <summary>
    ''' One handler serves all four stop links and reads the clicked link's name late-bound to
    ''' record the stop index. It then opens a modal ZIP search for the user's default country that
    ''' can write back through ReturnForm.
    ''' </summary>
    Private Sub lnkZip_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkStop1.LinkClicked, lnkStop2.LinkClicked, lnkStop3.LinkClicked, lnkStop4.LinkClicked

        Dim frmSearch As frmZipCodesSearch = New frmZipCodesSearch

        Try

            Select Case sender.name
                Case "lnkStop1" : mintStopIndex = 1
                Case "lnkStop2" : mintStopIndex = 2
                Case "lnkStop3" : mintStopIndex = 3
                Case "lnkStop4" : mintStopIndex = 4
            End Select

            frmSearch.Country = pobjUser.DefaultCountry
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
            ' The search form is disposed whether or not the search raised an error.
            frmSearch.Dispose()
            frmSearch = Nothing
            Call UpdateUI()
        End Try

    End Sub

    Protected Overloads Overrides Sub OnActivated(ByVal e As EventArgs)

        ' The first activation puts the cursor in the first stop box; later activations only
        ' re-run layout.
        If Not mbActivated Then
            mbActivated = True
            txtStop1.Focus()
        End If

        MyBase.OnActivated(e)

        OnResize(New EventArgs())

    End Sub

End Class
