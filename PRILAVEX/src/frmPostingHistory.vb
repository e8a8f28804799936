' Shows the posting history of one bid in a list view, for one of three posting types fixed when
' the form is built. The constructor stores the type, and InitializeForm then adds the matching
' column set once. Setting BidID fetches that bid's postings through an IBids object from the
' remoting helper and binds the first returned table to the list view, keyed by the type's own
' posting ID column. OnResize keeps the frame and list view filling the client area. Option
' Compare Text makes the Select Case string matches ignore case, so "dat" selects the same branch
' as "DAT".
Option Compare Text

Imports BridaLin.Enumerations
Imports BridaLin.ValueObjects

Partial Public Class frmPostingHistory

	''' <summary>
	''' The type must match "Internet Truckstop", "GetLoaded" or "DAT". Any other value leaves the
	''' list view with no columns, and RefreshScreen then loads nothing.
	''' </summary>
	Public Sub New(ByVal strPostingType As String)
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		mstrPostingType = strPostingType
		' mstrPostingType has to be assigned before this call because SetupColumnHeaders reads it.
		' If it ran first, it would see Nothing, still set the added flag, and no columns would
		' ever appear.
		InitializeForm()

	End Sub

	Private Sub InitializeForm()
		TFInitializeForm()

		'this form should only get called when one posting has been highlighted in a grid
		SetupColumnHeaders()

	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

		Try

			' The base handler runs first, before the layout below reads ResizeFormWidth,
			' ResizeFormHeight and the client rectangle.
			MyBase.OnResize(e)

			'resize the appropriate controls
			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
				' Width and height are checked separately, so a form held at its minimum on one
				' axis still relayouts the other. The frame keeps its left offset as a matching
				' right margin, e.g. client width 800 with fraMain.Left 12 gives a frame 776 wide.
				fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)
				tflvwPosts.Width = fraMain.Width - tflvwPosts.Left - 8
			End If

			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
				fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8
				' The list view's height is the frame height less twice its top offset, which
				' leaves a bottom margin equal to the space above it.
				tflvwPosts.Height = fraMain.Height - (tflvwPosts.Top * 2)
			End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' This is the bid whose postings are listed; it is set only through BidID.
	''' </summary>
	Private mintBidID As Integer
	Private mstrPostingType As String
	''' <summary>
	''' Both InitializeForm and RefreshScreen call SetupColumnHeaders, and this flag keeps the
	''' column set from being added twice.
	''' </summary>
	Private mblnColumnsAdded As Boolean
	Public Property BidID() As Integer
		Get
			Return mintBidID
		End Get
		Set(ByVal value As Integer)
			mintBidID = value
			' Every assignment refetches, including one that repeats the current value.
			RefreshScreen()
		End Set
	End Property

	Private Sub RefreshScreen()

		Dim objBids As BridaLin.IBids
		Dim dt As DataTable

		Try

			' The IBids object is looked up by assembly-qualified type name on each refresh rather
			' than held in a field.
			objBids = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IBids,BridaLin")), BridaLin.IBids)

			'load the listview
			With tflvwPosts

				' This call returns at once after the constructor's first call, because the flag
				' is already set.
				SetupColumnHeaders()

				' Each branch passes the current user's company and subscriber IDs with the bid ID
				' and binds Tables(0). The key column named in SetDataTable is the same one
				' SetupColumnHeaders adds first, with format "ID". An unmatched type skips every
				' branch and leaves the list view as it was.
				Select Case mstrPostingType
					Case "Internet Truckstop"
						dt = objBids.GetInternetTruckstopPostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, False).Tables(0)
						.SetDataTable(dt, New String() {"InternetTruckstopPostingID"})
					Case "GetLoaded"
						dt = objBids.GetGetLoadedPostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, False).Tables(0)
						.SetDataTable(dt, New String() {"GetLoadedPostingID"})
					Case "DAT"
						dt = objBids.GetDATPostings(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintBidID, False).Tables(0)
						.SetDataTable(dt, New String() {"DATPostingID"})
				End Select

			End With

		Catch ex As Exception
			' Failures from the lookup, the fetch or the binding are shown through ShowErrorMsg,
			' not raised to the code that set BidID.
			ShowErrorMsg(ex, False)
		Finally
			dt = Nothing
			objBids = Nothing
		End Try

	End Sub

	Private Sub SetupColumnHeaders()

		' The flag is set before the type is checked, so even an unmatched type counts as done and
		' never gets another attempt.
		If mblnColumnsAdded Then Exit Sub
		mblnColumnsAdded = True

		Select Case mstrPostingType
			Case "Internet Truckstop"

				With tflvwPosts
					' Each call passes the data field name, the header text, the width in pixels,
					' the alignment and a format string. The posting ID comes first in all three
					' sets.
					.TFAddColumn("InternetTruckstopPostingID", "Posting ID", 60, HorizontalAlignment.Left, "ID")
					.TFAddColumn("RevisionNumber", "Revision #", 60, HorizontalAlignment.Left, "")
					.TFAddColumn("IsMostRecent", "Most Recent?", 80, HorizontalAlignment.Center, "Yes/No")
					.TFAddColumn("TransmissionDateInt", "Trans Date", 80, HorizontalAlignment.Center, "TFDateInt")
					.TFAddColumn("TransmissionFileName", "File Name", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("Action", "Action", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("TruckstopAccount", "Account", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingCity", "Starting City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingState", "Starting State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationCity", "Dest City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationState", "Dest State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Distance", "Distance", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Weight", "Weight", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Length", "Length", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Stops", "Stops", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PaymentAmount", "Payment Amt", 80, HorizontalAlignment.Left, "Decimal(2)")
					.TFAddColumn("PickupDateInt", "Pickup Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("DeliveryDateInt", "Delivery Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("EquipmentCode", "Equipment", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("SpecialInformation", "Special Instructions", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("PartialOrFull", "Partial/Full", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContact", "Point of Contact", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContactPhone", "Point of Contact Phone", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Quantity", "Quantity", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("LoadNumber", "Load Number", 80, HorizontalAlignment.Left, "")
				End With

			Case "GetLoaded"

				With tflvwPosts
					' This set follows the Internet Truckstop layout except for the key column and
					' the Account column, which here reads GetLoadedUserName.
					.TFAddColumn("GetLoadedPostingID", "Posting ID", 60, HorizontalAlignment.Left, "ID")
					.TFAddColumn("RevisionNumber", "Revision #", 60, HorizontalAlignment.Left, "")
					.TFAddColumn("IsMostRecent", "Most Recent?", 80, HorizontalAlignment.Center, "Yes/No")
					.TFAddColumn("TransmissionDateInt", "Trans Date", 80, HorizontalAlignment.Center, "TFDateInt")
					.TFAddColumn("TransmissionFileName", "File Name", 80, HorizontalAlignment.Center, "")
					.TFAddColumn("Action", "Action", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("GetLoadedUserName", "Account", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingCity", "Starting City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingState", "Starting State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationCity", "Dest City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationState", "Dest State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Distance", "Distance", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Weight", "Weight", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Length", "Length", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Stops", "Stops", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PaymentAmount", "Payment Amt", 80, HorizontalAlignment.Left, "Decimal(2)")
					.TFAddColumn("PickupDateInt", "Pickup Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("DeliveryDateInt", "Delivery Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("EquipmentCode", "Equipment", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("SpecialInformation", "Special Instructions", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("PartialOrFull", "Partial/Full", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContact", "Point of Contact", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContactPhone", "Point of Contact Phone", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Quantity", "Quantity", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("LoadNumber", "Load Number", 80, HorizontalAlignment.Left, "")
				End With

			Case "DAT"

				With tflvwPosts
					' Unlike the other two sets, DAT has no File Name column. It adds Starting
					' Zip, Dest Zip and Cube, and its Account column reads DATAccountNumber.
					.TFAddColumn("DATPostingID", "Posting ID", 60, HorizontalAlignment.Left, "ID")
					.TFAddColumn("RevisionNumber", "Revision #", 60, HorizontalAlignment.Left, "")
					.TFAddColumn("IsMostRecent", "Most Recent?", 80, HorizontalAlignment.Center, "Yes/No")
					.TFAddColumn("TransmissionDateInt", "Trans Date", 80, HorizontalAlignment.Center, "TFDateInt")
					.TFAddColumn("Action", "Action", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DATAccountNumber", "Account", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingCity", "Starting City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingState", "Starting State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("StartingZip", "Starting Zip", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationCity", "Dest City", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationState", "Dest State", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("DestinationZip", "Dest Zip", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Distance", "Distance", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Weight", "Weight", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Length", "Length", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("Stops", "Stops", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Cube", "Cube", 80, HorizontalAlignment.Left, "Decimal(1)")
					.TFAddColumn("PaymentAmount", "Payment Amt", 80, HorizontalAlignment.Left, "Decimal(2)")
					.TFAddColumn("PickupDateInt", "Pickup Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("DeliveryDateInt", "Delivery Date", 80, HorizontalAlignment.Left, "TFDateInt")
					.TFAddColumn("EquipmentCode", "Equipment", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("SpecialInformation", "Special Instructions", 120, HorizontalAlignment.Left, "")
					.TFAddColumn("PartialOrFull", "Partial/Full", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContact", "Point of Contact", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("PointOfContactPhone", "Point of Contact Phone", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("Quantity", "Quantity", 80, HorizontalAlignment.Left, "")
					.TFAddColumn("LoadNumber", "Load Number", 80, HorizontalAlignment.Left, "")
				End With

		End Select

	End Sub

End Class
