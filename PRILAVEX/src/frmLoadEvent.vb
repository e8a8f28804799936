Option Compare Text
Imports BridaLin
Imports BridaLin.clsTFEnums
''' <summary>
''' Dialog that records the date, time and comments of one event at one saved stop of a load, and
''' hands them to ReturnForm.
''' </summary>
Public Class frmLoadEvent

    Private mobjDTLoadStops As DataTable    'DataTable with Load Stop information to fill in list
    Private mintLoadStopScreenID As Integer 'if passed in then default to this stop
    Private mintEventTypeID As Integer      'EventTypeID

#Region " Form Events "

    ''' <summary>
    ''' A stop ID of 0 preselects no stop. Any other value must be a LoadStopScreenID in objDTStops,
    ''' or startup shows an error.
    ''' </summary>
    Public Sub New(ByVal objDTStops As DataTable, ByVal intLoadStopScreenID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mobjDTLoadStops = objDTStops
        mintLoadStopScreenID = intLoadStopScreenID

        'Add any initialization after the InitializeComponent() call

        InitializeForm()

    End Sub

    Private Sub InitializeForm()
        ' DESCRIPTION:  This sub is called when the form is created.
        ' PARAMETERS:   None
        ' RETURNS:      Nothing
        Dim objDSLoadEvent As DataSet

        Try
            TFInitializeForm()

            'Default to date and time
            tfdatEventDate.Value = Now()
            tftimEventTime.Value = CStr(Now())

            'Set up column headers
            Call SetupColumnHeaders()

            'Fill in Load Stops grid
            tflvwLoadStops.SetDataTable(mobjDTLoadStops, New String() {"LoadStopScreenID"})


            'If mintLoadStopScreenID is passed in, then default to this stop in the list
            'This is used if the user selects to add a Load Event at a specific stop
            'Since we don't want to default this stop to a new list item we have to
            '   make sure they don't select the Add Stop List Item (only event if new)
            'Since the stops are already in the list, the DataTable passed in should always contain
            '   information about this stop.  In fact, that's why we pass in all the Stops
            '   instead of just an ID
            If mintLoadStopScreenID <> 0 Then
                ' Items are keyed by LoadStopScreenID because that is the key column given to
                ' SetDataTable, so the ID is passed as text.
                If Not tflvwLoadStops.PickItem(CStr(mintLoadStopScreenID)) Then
                    Throw New Exception("Could not find specified stop in list.")
                End If
            End If

            ' This DataSet is read only for the EventDescription column's MaxLength, so typed
            ' comments can never exceed what that column holds.
            objDSLoadEvent = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)

            txtComments.MaxLength = objDSLoadEvent.Tables(0).Columns("EventDescription").MaxLength

        Catch excError As Exception
            ShowErrorMsg(excError, False)
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Finally
            ' Nothing when an earlier step threw before the call returned.
            If Not objDSLoadEvent Is Nothing Then
                objDSLoadEvent.Dispose()
            End If
        End Try

    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwLoadStops
            .TFClear()
            .TFAddColumn("StopSequence", "No", 30, HorizontalAlignment.Left, "Integer")
            .TFAddColumn("StopName", "Name", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, HorizontalAlignment.Center, "Pickup/Dropoff")
            .TFAddColumn("StopCity", "City", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("StopState", "State/Loc", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("TotalPallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
        End With
    End Sub


#End Region

#Region " Control Events "

    ''' <summary>
    ''' Setting the event type also sets the title. Types other than dispatch and its cancellation
    ''' get "Load Event".
    ''' </summary>
    Public Property EventTypeID() As clsTFEnums.EventTypeID
        Get
            Return CType(mintEventTypeID, clsTFEnums.EventTypeID)
        End Get
        Set(ByVal intValue As clsTFEnums.EventTypeID)
            mintEventTypeID = intValue
            'If this is Dispatch, make sure dialog title starts with Dispatch
            Select Case mintEventTypeID
                Case clsTFEnums.EventTypeID.Dispatched
                    Text = "Dispatch Event"
                Case clsTFEnums.EventTypeID.DispatchCanceled
                    Text = "Cancel Dispatch Event"
                Case Else
                    Text = "Load Event"
            End Select

        End Set
    End Property

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim intLoadStopID As Integer

        Try
            If tfdatEventDate.Value = Nothing Then Throw New Exception("Please enter event date.")
            ' Exactly one stop must be selected. MultiSelect is off, so a count of 0 is the usual
            ' failure here.
            If Not tflvwLoadStops.SelectedItems.Count = 1 Then Throw New Exception("Please select a stop.")

            'Make sure stop has been saved
            intLoadStopID = CInt(Nz(tflvwLoadStops.GetItem(CStr(tflvwLoadStops.SelectedItems.Item(0).Tag)).Item("LoadStopID"), 0))
            ' A LoadStopID of 0 marks a stop that has not been saved yet. Events can only be
            ' recorded against saved stops.
            If intLoadStopID = 0 Then
                Throw New Exception("One or more selected stops has not been saved." & vbCrLf & "Please save the load before adding dispatch events.")
            End If

            'Send event information back to calling window
            ReturnForm.SetLoadEventInfo(tfdatEventDate.IntValue, tftimEventTime.Value, txtComments.Text.Trim, intLoadStopID)

            ' Modified is cleared before DialogResult closes the dialog.
            Modified = False
            Me.DialogResult = System.Windows.Forms.DialogResult.OK


        Catch excError As Exception
            ' On any validation failure DialogResult is left unset, so the dialog stays open for
            ' correction.
            ShowErrorMsg(excError, False)
        End Try
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

#End Region

End Class
