' A modal dialog that collects a location event (date, time, comments, a location address and an
' optional contact) and passes it to the caller's ReturnForm through SetLocationEventInfo when OK
' is clicked. The constructor stores an optional table of load orders and a table type.
' InitializeForm then fetches an event data set from a remote service, only to size the comment
' box, and lists any passed orders with all of them checked. Leaving the contact code or zip field
' runs a lookup that fills the location fields. Each field's modified flag is reset on Enter and
' set on TextChanged only when not Populating, so lookups follow user typing only. Setting
' EventTypeID changes the caption.
Option Compare Text

Imports BridaLin
Imports PRILAVEX.basMain

Public Class frmLocationEvent
    Inherits frmTFBase


#Region "Member Variables"
    ''' <summary>
    ''' True only when the caller passed a non-null order table; it controls the order frame's
    ''' visibility, the form height and whether OK requires checked orders.
    ''' </summary>
    Private mbShowOrders As Boolean

    ''' <summary>
    ''' Shared backing value for ContactID, LocationContactID and LocationEventContactID; it is sent
    ''' to SetLocationEventInfo on OK, and 0 means no contact.
    ''' </summary>
    Private mintContactID As Integer

    ''' <summary>
    ''' Held as Integer and converted to and from clsTFEnums.EventTypeID by the property.
    ''' </summary>
    Private mintEventTypeID As Integer
    ''' <summary>
    ''' Gates the zip lookup in txtLocationZip_Leave.
    ''' </summary>
    Private mbLocationZipModified As Boolean


    ''' <summary>
    ''' Gates the contact lookup in txtLocationContactCode_Leave.
    ''' </summary>
    Private mbLocationContactCodeModified As Boolean

    ''' <summary>
    ''' The last accepted contact code. It restores the text box when a lookup fails and lets an
    ''' unchanged code, compared ignoring case, skip the lookup.
    ''' </summary>
    Private mstrLocationContactCode As String

    Private mobjDTLoadOrders As DataTable

    ''' <summary>
    ''' Picks the remote service in InitializeForm: "Driver", "Equipment" or "Load".
    ''' </summary>
    Private mstrTableType As String


#End Region

#Region "Constructor"
    Public Sub New(ByVal objDTLoadOrders As DataTable, ByVal strTableType As String)

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both fields must be set before InitializeForm, which reads them to choose the service
        ' and to decide whether orders are shown.
        mobjDTLoadOrders = objDTLoadOrders
        mstrTableType = strTableType

        InitializeForm()
    End Sub
#End Region

#Region "Properties"
    Public Property EventTypeID() As clsTFEnums.EventTypeID
        Get
            Return mintEventTypeID
        End Get

        Set(ByVal Value As clsTFEnums.EventTypeID)
            mintEventTypeID = Value

            ' Any value other than the three listed cases gets the generic "Location Event"
            ' caption.
            Select Case mintEventTypeID
                Case clsTFEnums.EventTypeID.LocationUpdate
                    Me.Text = "Change Location Event"

                Case clsTFEnums.EventTypeID.EquipmentDropped
                    Me.Text = "Drop Equipment Event"

                Case clsTFEnums.EventTypeID.Tracking
                    Me.Text = "Tracking Event"
                Case Else
                    Me.Text = "Location Event"

            End Select
        End Set
    End Property
#End Region

#Region "Private routines"
    Private Sub SetupColumnHeaders()
        With Me.tflvwLoadOrders
            .TFClear()

            ' The first argument of each column names a field that the order table passed to the
            ' constructor must supply.
            .TFAddColumn("OrderContactName", "Ordered By", 120, HorizontalAlignment.Left, "")
            .TFAddColumn("OrderNumber", "Order Number", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("EquipmentTypeDescription", "Equipment Type", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("TotalPallets", "Pallets", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalPieces", "Pieces", 60, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalActualWeight", "Weight", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("TotalCube", "Cube", 80, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("DropoffRequestedDateInt", "Dropoff Req.", 80, HorizontalAlignment.Center, "TFDateInt")
        End With
    End Sub

    Private Sub InitializeForm()

        Dim objTable As DataSet = Nothing

        Try
            MyBase.TFInitializeForm()

            'Set up values in the form.
            tfdatEventDate.Value = Now
            tftimEventTime.Value = Now

            ' Option Compare Text makes this match case-insensitive, so "load" also selects the
            ' Load service. Any other value throws, and the Catch below passes the exception back
            ' out of the constructor.
            Select Case mstrTableType
                Case "Driver"
                    ' Only the schema of the returned set is used: the EventDescription column's
                    ' MaxLength caps txtComments.
                    objTable = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), IDrivers).GetDriverEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                Case "Equipment"
                    objTable = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IEquipment,BridaLin")), IEquipment).GetEquipmentEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                Case "Load"
                    objTable = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILoads,BridaLin")), ILoads).GetLoadEvent(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, -1)
                Case Else
                    Throw New Exception("Invalid event table specified.")
            End Select

            'Set screen max length.
            txtComments.MaxLength = objTable.Tables(0).Columns("EventDescription").MaxLength

            'Used if called from Post Tracking
            If mobjDTLoadOrders Is Nothing Then
                mbShowOrders = False
            Else
                ' Orders are shown only when a table was passed; SetupColumnHeaders must run
                ' before SetDataTable so the columns exist.
                mbShowOrders = True
                SetupColumnHeaders()
                Me.tflvwLoadOrders.SetDataTable(mobjDTLoadOrders, New String() {"LoadOrderScreenID"})
                ' Every order starts checked, so OK submits all of them unless the user unchecks
                ' some.
                For Each objItem As ListViewItem In Me.tflvwLoadOrders.Items
                    objItem.Checked = True
                Next
            End If

            ' An empty code means no contact has been accepted yet, so any non-blank typed code
            ' triggers a lookup on Leave.
            mstrLocationContactCode = ""

            'Default the country.
            tfcouLocationCountry.Value = pobjUser.DefaultCountry

            'Default variables needed for key field validation.
            mbLocationZipModified = False

            'Size the form.
            LayoutForm()

        Catch excExcept As Exception
            Throw excExcept

        Finally

            ' The data set was needed only for the column length, so it is disposed here whether
            ' or not setup succeeded.
            If objTable IsNot Nothing Then
                objTable.Dispose()
            End If

        End Try


    End Sub
#End Region

#Region "Properties"
    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)

            mintContactID = Value

            ' Routing through LocationEventContactID makes setting ContactID also load the contact
            ' and fill the location fields.
            LocationEventContactID = Value

        End Set
    End Property

    ''' <summary>
    ''' Looks up the contact by ID and copies code, name, city, state, zip and country into the
    ''' fields; the description also gets the contact name. A value of 0 stores the ID but skips the
    ''' lookup and leaves the fields as they are. Errors are shown rather than rethrown, so the
    ''' caller keeps running.
    ''' </summary>
    Public WriteOnly Property LocationEventContactID() As Integer
        Set(ByVal Value As Integer)

            Dim objContact As IContacts
            Dim objDTContact As DataTable = Nothing

            mintContactID = Value

            Try
                If ContactID <> 0 Then
                    'Get the contact.
                    objContact = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin"))

                    If objDTContact Is Nothing Then
                        objDTContact = objContact.GetContact(pRequestSettings, pobjUser.CompanyID, _
                                                             pobjUser.SubscriberID, ContactID, False).Tables(0)
                    End If

                    ' When no row comes back, the fields stay unchanged but mintContactID still
                    ' holds the new value.
                    If objDTContact.Rows.Count > 0 Then
                        mstrLocationContactCode = Nz(objDTContact.Rows(0)("ContactCode"))

                        ' Writing this text raises txtLocationContactCode_TextChanged. The flag it
                        ' sets is cleared again on the next Enter before any Leave runs.
                        Me.txtLocationContactCode.Text = Nz(objDTContact.Rows(0)("ContactCode"))
                        Me.txtLocationContactName.Text = Nz(objDTContact.Rows(0)("ContactName"))
                        Me.txtLocationDescription.Text = Nz(objDTContact.Rows(0)("ContactName"))
                        Me.txtLocationCity.Text = Nz(objDTContact.Rows(0)("ContactCity"))
                        Me.txtLocationState.Text = Nz(objDTContact.Rows(0)("ContactState"))
                        ' Writing the zip raises txtLocationZip_TextChanged in the same way; the
                        ' next Enter resets that flag too.
                        Me.txtLocationZip.Text = Nz(objDTContact.Rows(0)("ContactZip"))
                        Me.tfcouLocationCountry.Value = Nz(objDTContact.Rows(0)("ContactCountry"))

                    End If

                End If

            Catch excExcept As Exception
                basErrorHandler.ShowErrorMsg(excExcept, False)

            Finally
                If Not objDTContact Is Nothing Then
                    objDTContact.Dispose()
                End If
                objDTContact = Nothing

                objContact = Nothing

            End Try

        End Set
    End Property

    Public Property LocationContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal Value As Integer)
            ' Unlike ContactID, this stores the ID with no lookup and no change to the fields.
            mintContactID = Value
        End Set
    End Property

    Public Property LocationContactCode() As String
        Get
            Return mstrLocationContactCode
        End Get
        Set(ByVal Value As String)
            ' Keeping the stored code and the text box equal means a later Leave treats the code
            ' as unchanged and does no lookup.
            mstrLocationContactCode = Value
            Me.txtLocationContactCode.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' The location properties read and write the controls directly. Trimming happens only when OK
    ''' sends the values.
    ''' </summary>
    Public Property LocationDescription() As String
        Get
            Return Me.txtLocationDescription.Text
        End Get
        Set(ByVal Value As String)
            Me.txtLocationDescription.Text = Value
        End Set
    End Property

    Public Property LocationCity() As String
        Get
            Return Me.txtLocationCity.Text
        End Get
        Set(ByVal Value As String)
            Me.txtLocationCity.Text = Value
        End Set
    End Property

    Public Property LocationState() As String
        Get
            Return Me.txtLocationState.Text
        End Get
        Set(ByVal Value As String)
            Me.txtLocationState.Text = Value
        End Set
    End Property

    Public Property LocationZip() As String
        Get
            Return Me.txtLocationZip.Text
        End Get
        Set(ByVal Value As String)
            Me.txtLocationZip.Text = Value
        End Set
    End Property

    Public Property LocationCountry() As String
        Get
            Return Me.tfcouLocationCountry.Value
        End Get
        Set(ByVal Value As String)
            Me.tfcouLocationCountry.Value = Value
        End Set
    End Property
#End Region

#Region "Private Form Routines"
    Private Sub LayoutForm()
        With Me
            'Adjust the size of the form.
            Me.fraOrders.Visible = Me.mbShowOrders
            If Me.mbShowOrders Then
                ' The height ends at the bottom of the orders frame when it is shown, otherwise at
                ' the bottom of the location frame, plus the button panel and a fixed 35.
                Me.Height = Me.fraOrders.Top + Me.fraOrders.Height + Me.pnlOkCancel.Height + 35
            Else
                Me.Height = Me.fraLocation.Top + Me.fraLocation.Height + Me.pnlOkCancel.Height + 35
            End If

        End With
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        ' Nothing is sent to ReturnForm on Cancel.
        Me.Modified = False
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Checks run in this order: the date, then at least one checked order, then that each checked
    ''' order exists in the table and is saved. The first failure shows its message; DialogResult
    ''' stays unset, so the dialog remains open.
    ''' </summary>
    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
        Dim intOptions() As Integer
        Dim objItem As ListViewItem
        Dim objRow As DataRow
        Try

            If Me.tfdatEventDate.Value = Nothing Then
                Throw New Exception("Please enter event date.")
            End If
            If mbShowOrders Then
                If Me.tflvwLoadOrders.CheckedItems.Count = 0 Then
                    Throw New Exception("Please select at least one order.")
                End If

                ' The array has one slot per checked order and intTemp fills it in list order. For
                ' checked orders with IDs 10, 0 and 12, the second throws and nothing is sent.
                ReDim intOptions(Me.tflvwLoadOrders.CheckedItems.Count - 1)
                Dim intTemp As Integer = 0
                For Each objItem In Me.tflvwLoadOrders.CheckedItems
                    objRow = Me.tflvwLoadOrders.GetItem(objItem.Tag)
                    If objRow Is Nothing Then
                        Throw New Exception("Could not find order in underlying dataset.")
                    End If
                    ' A LoadOrderID of 0 marks an order that has not been saved yet.
                    If objRow("LoadOrderID") = 0 Then
                        Throw New Exception("One or more selected orders has not been saved." & vbNewLine & "Please save the load before adding tracking events.")
                    Else
                        intOptions(intTemp) = objRow("LoadOrderID")
                        intTemp += 1
                    End If
                Next

            Else
                ' Nothing tells ReturnForm that no orders apply, as when no order table was
                ' passed.
                intOptions = Nothing
            End If


            With Me.ReturnForm
                ' The date goes as its integer form and the text fields are trimmed; the country
                ' is passed untrimmed, and ContactID may be 0.
                .SetLocationEventInfo(Me.tfdatEventDate.IntValue, Me.tftimEventTime.Value, Me.txtComments.Text.Trim(), _
                                        Me.txtLocationDescription.Text.Trim(), txtLocationCity.Text.Trim(), txtLocationState.Text.Trim(), _
                                        txtLocationZip.Text.Trim(), Me.tfcouLocationCountry.Value, _
                                        Me.ContactID, intOptions)
            End With


            ' Modified is cleared before DialogResult is set, as in the Cancel handler.
            Modified = False
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch excExcept As Exception
            basErrorHandler.ShowErrorMsg(excExcept, False)

        End Try
    End Sub

    Private Sub lnkGetLocationContactCode_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetLocationContactCode.LinkClicked

        Dim objContactSearch As New frmContactSearch()

        ' The search form receives this form as its ReturnForm and is disposed once the modal
        ' ShowDialog returns.
        objContactSearch.ReturnForm = Me
        objContactSearch.ShowDialog(pfrmMDIMain)
        objContactSearch.Dispose()
    End Sub

    Protected Sub txtLocationContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationContactCode.TextChanged
        ' Values written while Populating do not count as user edits.
        If Not Populating Then
            mbLocationContactCodeModified = True
        End If
    End Sub

    Protected Sub txtLocationContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationContactCode.Enter
        ' Only typing during this focus visit can trigger the lookup on Leave.
        mbLocationContactCodeModified = False
    End Sub

    ''' <summary>
    ''' Handles three cases. A blank code clears the contact. A code equal to the stored one
    ''' ignoring case only restores the stored casing, so " abc " becomes "ABC" when "ABC" is
    ''' stored. Any other code is looked up under SearchContextSubscriberID, and the first row's
    ''' ContactID goes through LocationEventContactID, which refills the fields.
    ''' </summary>
    Private Sub txtLocationContactCode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocationContactCode.Leave
        Dim objDTContact As DataTable = Nothing

        Try
            If mbLocationContactCodeModified Then
                If Trim(Me.txtLocationContactCode.Text) = "" Then
                    ' Only the ID and the code are cleared; the address fields keep their current
                    ' values.
                    LocationEventContactID = 0
                    mstrLocationContactCode = ""

                ElseIf Trim(Me.txtLocationContactCode.Text).ToUpper = mstrLocationContactCode.ToUpper Then
                    Me.txtLocationContactCode.Text = mstrLocationContactCode

                Else
                    objDTContact = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), IContacts) _
                                        .GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, Trim(Me.txtLocationContactCode.Text)).Tables(0)

                    If objDTContact.Rows.Count = 0 Then
                        ' The Catch puts back the last accepted code, so an invalid entry never
                        ' stays in the box.
                        Throw New Exception("Invalid contact code.")
                    End If
                    LocationEventContactID = objDTContact.Rows(0)("ContactID")
                End If
            End If
        Catch excExcept As Exception
            Me.txtLocationContactCode.Text = mstrLocationContactCode
            basErrorHandler.ShowErrorMsg(excExcept, False)

        Finally
            ' Restoring the text in the Catch raises TextChanged and sets the flag, so it is reset
            ' here to keep a later Leave from looking up again.
            mbLocationContactCodeModified = False

            If Not objDTContact Is Nothing Then
                objDTContact.Dispose()
            End If
            objDTContact = Nothing

        End Try
    End Sub

    Private Sub txtLocationZip_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationZip.Enter
        mbLocationZipModified = False
    End Sub

    Private Sub txtLocationZip_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLocationZip.TextChanged
        If Not Populating Then
            mbLocationZipModified = True
        End If
    End Sub

    ''' <summary>
    ''' After a zip edit, this fills an empty country with the user's default and then looks up the
    ''' zip within that country. The first row supplies city and state; with no rows, both fields
    ''' keep what the user typed.
    ''' </summary>
    Private Sub txtLocationZip_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLocationZip.Leave
        Dim objDTCity As DataTable = Nothing


        Try
            If mbLocationZipModified = True Then

                'Get the default country.
                If Trim(Me.tfcouLocationCountry.Text) = "" Then
                    Me.tfcouLocationCountry.Value = pobjUser.DefaultCountry
                End If

                'Get the city.
                objDTCity = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IZipCodes,BridaLin")), IZipCodes) _
                                        .GetZipCode(pRequestSettings, pobjUser.CompanyID, Trim(Me.tfcouLocationCountry.Value), Trim(Me.txtLocationZip.Text)).Tables(0)

                If objDTCity.Rows.Count > 0 Then
                    Me.txtLocationCity.Text = Nz(objDTCity.Rows(0)("City"))
                    Me.txtLocationState.Text = Nz(objDTCity.Rows(0)("State"))
                End If
            End If

        Catch excExcept As Exception
            basErrorHandler.ShowErrorMsg(excExcept, False)

        Finally
            ' Cleared whether the lookup succeeded or failed, so leaving the field again without
            ' typing does not repeat the call.
            mbLocationZipModified = False
            If Not objDTCity Is Nothing Then
                objDTCity.Dispose()
            End If
        End Try
    End Sub

#End Region

End Class
