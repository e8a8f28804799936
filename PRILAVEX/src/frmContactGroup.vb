' Shows one contact group's name and its member contacts in a list view. Assigning ContactGroupID
' does the work: it refuses an ID already open in another frmContactGroup, loads the group through
' the remoted IContacts service, then fills the name box and rebuilds the member columns before
' binding the rows. Any failure is reported in a message box and leaves the ID at zero. OnResize
' stretches the frame, list and name box to the client area.
Option Compare Text
Option Explicit On
Imports BridaLin

Public Class frmContactGroup
	Inherits frmTFBase
	Private mintContactGroupID As Integer

	Public Sub New()
		InitializeComponent()
		InitializeForm()
	End Sub

	' properties
	Public ReadOnly Property PolicyName() As String
		Get
			Return "Contact Groups"
		End Get
	End Property


	''' <summary>
	''' Zero and the ID already held skip the duplicate-window scan, so reassigning the same ID just
	''' reloads it.
	''' </summary>
	Public Property ContactGroupID() As Integer
		Get
			Return mintContactGroupID
		End Get
		Set(ByVal Value As Integer)
			Try

				If Value <> 0 And Value <> mintContactGroupID Then
					For Each objForm As Form In basFormUtilities.Forms
						If objForm.Name = "frmContactGroup" Then
							If CType(objForm, frmContactGroup).ContactGroupID = Value Then
								' Disposes this form before raising the error, so the catch below
								' reports it and resets the ID.
								Dispose()
								Throw New Exception("This contact group record is already open.")
							End If
						End If
					Next
				End If

				System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

				Dim objSystem As IContacts = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IContacts,BridaLin")), IContacts)
				' The returned DataSet holds the group row in its first table and the members in a
				' table named ContactGroupContacts.
				Dim dstData As DataSet = objSystem.GetContactGroup(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, Value)
				If dstData.Tables(0).Rows.Count = 0 Then
					Throw New Exception("Contact group record not found.")
				Else
					mintContactGroupID = Value
					txtContactGroupName.Text = basMain.Nz(dstData.Tables(0).Rows(0).Item("ContactGroupName"))
					' Columns are rebuilt before binding so SetDataTable maps the member fields
					' onto the current headers; ContactID is passed as the key column.
					SetupColumnHeaders()
					tflvwMembers.SetDataTable(dstData.Tables("ContactGroupContacts"), New String() {"ContactID"})
				End If

			Catch excError As Exception
				mintContactGroupID = 0
				MsgBox(excError.Message, MsgBoxStyle.OkOnly, basMain.pstrMsgBoxTitle)
			Finally
				' Runs on success and failure alike, so a freshly loaded or rejected record never
				' starts out marked as changed.
				Modified = False
				System.Windows.Forms.Cursor.Current = Cursors.Default
				UpdateUI()
			End Try
		End Set
	End Property

#Region " InitializeForm "

	Private Sub InitializeForm()
		Try
			TFInitializeForm()
			SetupColumnHeaders()
			mintContactGroupID = 0
		Catch excError As Exception
			Throw excError
		End Try
	End Sub

#End Region
#Region " SetupColumnHeaders "

	Private Sub SetupColumnHeaders()
		With tflvwMembers
			.TFClear()
			.TFAddColumn("ContactCode", "Code", 70, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactName", "Name", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactStreet", "Street", 150, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactCity", "City", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactState", "State/Locale", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactZip", "Zip/Post", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactPhone", "Phone", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ContactFax", "Fax", 100, HorizontalAlignment.Left, "")
			' Zero width keeps this column from showing while it remains in the list.
			.TFAddColumn("TFConnector", "TFConnector", 0, HorizontalAlignment.Left, "")
		End With
	End Sub

#End Region
#Region " OnResize "

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
		Try
			MyBase.OnResize(e)

			If ResizeFormWidth >= Me.MinimumSize.Width Then

				' The list's left offset is used as the margin on both sides, e.g. client width
				' 600 with the list at 8 gives a frame of 584.
				fraMain.Width = ClientSize.Width - (tflvwMembers.Left * 2)
				tflvwMembers.Width = fraMain.Width
				txtContactGroupName.Width = fraMain.Width - txtContactGroupName.Left - 8
			End If

			If ResizeFormHeight >= Me.MinimumSize.Height Then

				' Leaves a 5 pixel gap between the list and the bottom of the client area.
				tflvwMembers.Height = ClientSize.Height - tflvwMembers.Top - 5
			End If

		Catch excError As System.Exception
			' do nothing, for now
		End Try
	End Sub

#End Region

End Class
