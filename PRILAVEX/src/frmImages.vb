Option Compare Text

#Region "Imports"

Imports BridaLin

#End Region

Public Class frmImages

	Inherits frmTFBase

#Region "Constants"

	''' <summary>
	''' Upload size limits in bytes: 2097152 is 2 × 1024 × 1024 and 4194304 is twice that. The combo
	''' handler at the end of the class copies one of them into mlngMaxFileSize.
	''' </summary>
	Const MAXFILESIZE As Integer = 2097152  '    2MB
	Const MAXFILESIZE_CARRIERPACKET As Integer = 4194304    '    4MB

#End Region

#Region "Member Variables"

	''' <summary>
	''' Type and ID of the record that owns the images. SetObject sets them, and every get, save and
	''' check-for-new call sends them to the service.
	''' </summary>
	Private mstrObjectType As String
	Private mintObjectID As Integer
	''' <summary>
	''' Bytes of a file picked for upload, sent with SaveImage. ClearFields resets this to a
	''' one-element array rather than Nothing.
	''' </summary>
	Private mbytImage() As Byte
	Private mstrImageResourceLocation As String
	Private mlngImageFileSize As Long
	''' <summary>
	''' Compared against clsTFEnums.ImageResourceType in ShowImage. File fetches the bytes from the
	''' service, HttpURL opens the location directly, and any other value raises an error.
	''' </summary>
	Private mintImageResourceTypeID As Integer
	Private mintImageSourceTypeID As Integer
	''' <summary>
	''' ImageID of the row shown in the fields. Zero means nothing is loaded or a new image is being
	''' added, and the save and validation logic depends on that.
	''' </summary>
	Private mintImageID As Integer
	''' <summary>
	''' Starts at the 2MB limit and is replaced whenever the image type combo changes, so the limit
	''' in force at upload time depends on the type already chosen.
	''' </summary>
	Private mlngMaxFileSize As Long = MAXFILESIZE

#End Region

#Region "Public Methods"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

	''' <summary>
	''' Must be called before the form is useful, because GetImages sends the object type and ID
	''' stored here. Passing 0 loads the list and then shows whatever row the listview has selected.
	''' </summary>
	Public Sub SetObject(ByVal strObjectType As String, ByVal intObjectID As Integer)

		Me.mstrObjectType = strObjectType
		Me.mintObjectID = intObjectID

		' Zero means no particular image is requested.
		Me.GetImages(0)

	End Sub

	Public Sub GetImages(ByVal intImageID As Integer)

		'	Get the images of the specified type with the specified ID.  
		'	If intImageID is 0, the first image in the listview will be selected.  
		'	Otherwise, the image with the specified ID will get picked

		Dim objSystemUtilities As BridaLin.ISystemUtilities
		Dim dtsImages As DataSet

		Try

			'	Get the images
			objSystemUtilities = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

			dtsImages = objSystemUtilities.GetImages(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mstrObjectType, Me.mintObjectID)

			'	Setup the listview
			SetupColumnHeaders()
			' Rows are keyed by ImageID, which is why PickItem and the delete handler can convert
			' an item's Tag back to an ImageID.
			tflvwImages.SetDataTable(dtsImages.Tables(0), "ImageID")

			' In both branches PickItem copies the current selection into the fields. When no row
			' ends up selected, PickItem clears the fields instead.
			If intImageID = 0 Then

				PickItem()

			Else

				'	Pick the specified image
				tflvwImages.PickItem(CStr(intImageID))

				PickItem()

			End If

		Catch ex As Exception
			Throw ex

		Finally
			' Runs even when loading fails, so the link states always match the list that is
			' actually present.
			Me.UpdateUI()

		End Try

	End Sub

#End Region

#Region "Protected Overrides Methods"

	Protected Overrides Sub ClearFields(ByVal objContainer As Object)

		MyBase.ClearFields(objContainer)

		' Upload state is reset together with the controls, so a later save cannot send the
		' previous file's bytes or location.
		Me.mbytImage = New Byte(0) {}
		Me.mstrImageResourceLocation = ""
		Me.mlngImageFileSize = 0
		Me.mintImageResourceTypeID = 0
		Me.mintImageSourceTypeID = 0

	End Sub

#End Region

#Region "Private Methods"

	Private Sub InitializeForm()

		'----------------------------------------------------------------------------------
		'	Perform any form-specific setup tasks here
		'----------------------------------------------------------------------------------


		Dim dtsImageTypes As DataSet
		Dim drwImageType As DataRow
		Dim cbo As ComboBox

		Try

	        ' Checked before any other setup. Without the feature, the exception leaves the
	        ' constructor and the form is never initialised.
	        If Not pobjUser.AllowImages Then
	            Throw New Exception("The FenvaLix imaging feature allows you to upload images and documents associated with your loads." & ControlChars.NewLine & _
	            "Unfortunately, you are not currently subscribed to this feature, which requires an addendum to your agreement " & ControlChars.NewLine & _
	            "and a small fee per megabyte of accumulated storage. If you are interested in trying out this feature " & ControlChars.NewLine & _
	            "please contact Bluewater Transport Software today. As always, thank you for your business!")
	        End If

			Me.TFInitializeForm()

			Me.SetupColumnHeaders()

			'	Get the image types
			dtsImageTypes = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ILookups,BridaLin")), BridaLin.ILookups).GetImageTypes(pRequestSettings)

			'	Populate the cboImageType control
			With Me.cboImageType

				.Items.Clear()

				' A blank entry with ID 0 comes first. The save handler treats ID 0 as "no type
				' selected" and refuses to save.
				.Items.Add(New ComboItem("", 0))

				For Each drwImageType In dtsImageTypes.Tables(0).Rows

					' Nz guards against null columns: a null type name shows as blank and a null
					' ID becomes 0.
					.Items.Add(New ComboItem(Nz(drwImageType("ImageType")), CInt(Nz(drwImageType("ImageTypeID"), 0))))

				Next drwImageType

			End With

			cbo = Nothing

		Catch ex As Exception
			Throw ex

		Finally
			If Not dtsImageTypes Is Nothing Then
				dtsImageTypes.Dispose()
			End If
			drwImageType = Nothing

		End Try

	End Sub

	''' <summary>
	''' Called from InitializeForm and again on every GetImages. The listview is cleared first, so
	''' columns are rebuilt rather than appended twice.
	''' </summary>
	Private Sub SetupColumnHeaders()

		'	Set up the columns in the listview

		With Me.tflvwImages

			.TFClear()
			.TFAddColumn("ImageType", "Img Type", 80, HorizontalAlignment.Left, "")
			.TFAddColumn("ImageDescription", "Description", 100, HorizontalAlignment.Left, "")
			.TFAddColumn("ImageSourceType", "Source", 80, HorizontalAlignment.Center, "")
			' The final argument is a format name passed to TFAddColumn. Size and date columns use
			' named formats; the others pass an empty string.
			.TFAddColumn("ImageFileSize", "File Size", 80, HorizontalAlignment.Center, "ID")
			.TFAddColumn("CreatedDate", "Created", 80, HorizontalAlignment.Left, "TFDateTime")
			.TFAddColumn("CreatedUserName", "Created By", 80, HorizontalAlignment.Left, "")

		End With

	End Sub

	Private Sub PickItem()

		'	Load the image data into the controls

		Dim drwImage As DataRow
		Dim objComboItem As ComboItem

		Try

			' Held True while fields are filled from the row and reset in Finally, even if reading
			' the row throws.
			Populating = True

			If Me.tflvwImages.SelectedItems.Count = 0 Then

				Me.mintImageID = 0

				' An empty selection zeroes the ID and clears every field, which leaves the form
				' in a neutral state.
				ClearFields(Me.panMain)

			Else

				'	Get the row of the selected image
				drwImage = tflvwImages.GetItem(CStr(Me.tflvwImages.SelectedItems(0).Tag))

				'	Get the new ImageID
				Me.mintImageID = CInt(Nz(drwImage("ImageID"), 0))

				'	Show the selected image type
				For Each objComboItem In cboImageType.Items

					' Selects the combo entry whose ID matches the row's ImageTypeID. A null
					' ImageTypeID becomes 0 and selects the blank first entry.
					If objComboItem.ID = Nz(drwImage("ImageTypeID"), 0) Then

						cboImageType.SelectedItem = objComboItem

						Exit For

					End If

				Next objComboItem

				txtImageDescription.Text = Nz(drwImage("ImageDescription"))

				txtImageSourceType.Text = Nz(drwImage("ImageSourceType"))

				' Location, size and the two type IDs are stored in fields rather than controls.
				' ShowImage and the save call read them from here.
				Me.mstrImageResourceLocation = Nz(drwImage("ImageResourceLocation"))
				Me.mlngImageFileSize = CLng(Nz(drwImage("ImageFileSize"), 0))
				Me.mintImageResourceTypeID = CInt(Nz(drwImage("ImageResourceTypeID"), 0))
				Me.mintImageSourceTypeID = CInt(Nz(drwImage("ImageSourceTypeID"), 0))

				UpdateFileInfo()

			End If

			' Loading a row always leaves the form in view mode. This is also how Cancel discards
			' an edit when a row is selected.
			Me.Modified = False
			Me.AddNew = False

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			Me.Populating = False
			Me.UpdateUI()

		End Try

	End Sub

	Private Sub UpdateFileInfo()

		'	Set the value of the file type and file size fields

		Dim objFileInfo As IO.FileInfo

		Try

			' Example: a location of "C:\scans\bol.pdf" shows ".pdf". An empty location shows
			' nothing.
			If Me.mstrImageResourceLocation = "" Then

				Me.txtFileType.Text = ""

			Else
				objFileInfo = New IO.FileInfo(Me.mstrImageResourceLocation)
				Me.txtFileType.Text = objFileInfo.Extension

			End If

			' A size of 0 displays as blank rather than as a formatted zero.
			If Me.mlngImageFileSize = 0 Then

				Me.txtImageFileSize.Text = ""

			Else

				Me.txtImageFileSize.Text = FormatFileSize(Me.mlngImageFileSize)

			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		End Try


	End Sub

	''' <summary>
	''' Derives every link caption and enabled state from Modified, AddNew and the selection count.
	''' While Modified, Add becomes Save and Delete becomes Cancel, and the list is disabled so the
	''' selection cannot change in the middle of an edit.
	''' </summary>
	Public Overrides Sub UpdateUI()

		'	Update the UI

		'----------------------------------------------------------------------------------


		'	Customize the UI
		Me.lnkDeleteImage.Enabled = Me.tflvwImages.SelectedItems.Count = 1 Or Me.Modified
		Me.lnkDeleteImage.Text = CStr(IIf(Me.Modified, "Cancel", "Delete"))

		Me.lnkAddImage.Text = CStr(IIf(Me.Modified, "Save", "Add"))

		' The View/Upload handler decides which action to run by reading this caption.
		Me.lnkViewOrUpload.Text = CStr(IIf(Me.AddNew, "Upload", "View"))
		Me.lnkViewOrUpload.Enabled = Me.AddNew Or Me.tflvwImages.SelectedItems.Count = 1

		Me.tflvwImages.Enabled = Not Me.Modified

		' The detail panel is editable only during an edit or when exactly one row is selected.
		Me.panMain.Enabled = Me.Modified Or Me.tflvwImages.SelectedItems.Count = 1

	End Sub

	Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

		Try

			MyBase.OnResize(e)


			' Width and height are laid out independently, and each only once the form is at least
			' its minimum size. Example: a client width of 600 with fraMain.Left of 8 gives the
			' frame a width of 584, and the listview takes that width minus 2, its own Left and
			' the button panel's width.
			If Me.ResizeFormWidth >= Me.MinimumSize.Width Then

				Me.fraMain.Width = Me.ClientRectangle.Width - Me.fraMain.Left - 8

				Me.tflvwImages.Width = Me.fraMain.Width - 2 - Me.panImageButtons.Width - Me.tflvwImages.Left

				Me.panImageButtons.Left = Me.tflvwImages.Left + Me.tflvwImages.Width

				Me.panMain.Width = Me.fraMain.Width - 5 - Me.panMain.Left

			End If

			If Me.ResizeFormHeight >= Me.MinimumSize.Height Then

				Me.fraMain.Height = Me.ClientRectangle.Height - 8 - Me.fraMain.Top

				' The listview fills the frame height above the detail panel with a 5-pixel gap at
				' each side. The panel is then placed 5 pixels below the list.
				Me.tflvwImages.Height = Me.fraMain.Height - 5 - Me.panMain.Height - 5 - Me.tflvwImages.Top

				Me.panMain.Top = Me.tflvwImages.Top + Me.tflvwImages.Height + 5

			End If

		Catch
		End Try

	End Sub

	Private Sub ShowImage()

		Dim strTempFile As String
		Dim strFileType As String
		Dim dimBytes() As Byte
		Dim fs As IO.FileStream
		Dim objFileInfo As IO.FileInfo
		Dim objProcess As Process

		Try

			If Me.mintImageResourceTypeID = clsTFEnums.ImageResourceType.File Then

				dimBytes = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetFile(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mstrImageResourceLocation, pobjUser.UserName)

				objFileInfo = New IO.FileInfo(Me.mstrImageResourceLocation)

				strFileType = objFileInfo.Extension
				' GetTempFileName creates an empty file. Its extension is then swapped for the
				' stored file's extension so the shell opens the copy with the matching program.
				' Example: "tmp1A2.tmp" with ".pdf" becomes "tmp1A2.pdf".
				strTempFile = System.IO.Path.GetTempFileName()

				objFileInfo = New IO.FileInfo(strTempFile)
				strTempFile = strTempFile.Replace(objFileInfo.Extension, strFileType)

				If System.IO.File.Exists(strTempFile) Then System.IO.File.Delete(strTempFile)

				fs = New IO.FileStream(strTempFile, IO.FileMode.Create)
				fs.Write(dimBytes, 0, dimBytes.Length)
				fs.Close()
				' When the name changed, the empty placeholder created by GetTempFileName is
				' removed. The renamed copy is left on disk for the viewer to use.
				If strTempFile <> objFileInfo.FullName Then System.IO.File.Delete(objFileInfo.FullName)

			ElseIf Me.mintImageResourceTypeID = clsTFEnums.ImageResourceType.HttpURL Then

				strTempFile = Me.mstrImageResourceLocation

			Else
				Throw New Exception("Unrecognized image resource type.")

			End If

			objProcess = New System.Diagnostics.Process

			Try

				objProcess.StartInfo.FileName = strTempFile
				' UseShellExecute lets the operating system pick the program for a file path, or
				' the default browser for a URL.
				objProcess.StartInfo.UseShellExecute = True

				objProcess.Start()

			Catch ex As Exception
				Throw ex

			Finally
				' Disposing only releases this Process object. The viewer it started keeps
				' running.
				objProcess.Dispose()

			End Try

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		End Try

	End Sub

#End Region

#Region "Event Handlers"

	Private Sub lnkAddImage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddImage.LinkClicked

		'----------------------------------------------------------------------------------
		'	Add/Save button clicked
		'	When in add/edit mode, this saves the new item.  
		'	Otherwise, add/edit mode is initiated with blank fields
		'----------------------------------------------------------------------------------

		Dim intImageTypeID As Integer
		Dim intImageID As Integer
		Dim objSystemUtilities As BridaLin.ISystemUtilities

		Try

			Cursor.Current = Cursors.WaitCursor

			If Me.Modified Then

				'	Save
				If Me.cboImageType.SelectedItem Is Nothing Then
					intImageTypeID = 0

				Else
					intImageTypeID = DirectCast(cboImageType.SelectedItem, ComboItem).ID

				End If

				' The blank combo entry and an empty selection both lead here.
				If intImageTypeID = 0 Then
					Throw New Exception("Please select an image type.")

				End If

				' A new image (ID 0) needs an uploaded location. An existing image can be saved
				' without one.
				If Me.mintImageID = 0 And Me.mstrImageResourceLocation = "" Then
					Throw New Exception("Please upload a file.")

				End If

				objSystemUtilities = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

				intImageID = objSystemUtilities.SaveImage(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mintImageID, intImageTypeID, Me.mstrObjectType, Me.mintObjectID, Me.mintImageResourceTypeID, Me.mstrImageResourceLocation, Me.txtImageDescription.Text, Me.mintImageSourceTypeID, Me.mbytImage, pobjUser.UserName)

				' SaveImage returns the saved image's ID. Reloading with that ID reselects the
				' saved row, and PickItem then returns the form to view mode.
				GetImages(intImageID)

			Else
				'	Get ready for new add
				Me.mintImageID = 0
				' Entering add mode: the caption rules in UpdateUI turn Add into Save, Delete into
				' Cancel and View into Upload.
				Me.AddNew = True
				Me.Modified = True

				ClearFields(Me.panMain)

				Me.cboImageType.Focus()

			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			Cursor.Current = Cursors.Default
			Me.UpdateUI()

		End Try

	End Sub

	Private Sub tflvwImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwImages.SelectedIndexChanged

		'----------------------------------------------------------------------------------
		'	Item selected change.
		'	Load the selected Item into the form.
		'----------------------------------------------------------------------------------

		PickItem()

	End Sub

	Private Sub lnkDeleteImage_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteImage.LinkClicked

		'----------------------------------------------------------------------------------
		'	Cancel/Delete button clicked.
		'	If in edit mode, reload the selected item.
		'	Otherwise, if a valid Item is selected, delete it.
		'----------------------------------------------------------------------------------

		Dim intImageID As Integer
		Dim objSystemUtilities As BridaLin.ISystemUtilities

		Try

			Cursor.Current = Cursors.WaitCursor

			If Me.Modified Then

				'	Cancel

				If Me.tflvwImages.SelectedItems.Count = 0 Then
					' With nothing selected there is no row to reload, so the fields are cleared
					' and the edit flag is dropped directly.
					ClearFields(Me.panMain)
					Me.Modified = False

				Else
					PickItem()

				End If

			Else

				'	Delete
				If Me.tflvwImages.SelectedItems.Count <> 1 Then Exit Sub

				' DefaultButton2 makes No the default button, so pressing Enter does not delete.
				If MsgBox("Are you sure you want to delete this image?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub

				intImageID = CInt(Me.tflvwImages.SelectedItems(0).Tag)

				objSystemUtilities = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities)

				objSystemUtilities.DeleteImage(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intImageID, pobjUser.UserName)

				' After a delete, the list is reloaded and the first selected item is shown.
				GetImages(0)

			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			Cursor.Current = Cursors.Default
			Me.UpdateUI()

		End Try

	End Sub

	Private Sub lnkViewOrUpload_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewOrUpload.LinkClicked

		Dim objFileDialog As New OpenFileDialog
		Dim fs As IO.FileStream
		Dim byt() As Byte

		Try

			' The caption set by UpdateUI from AddNew chooses the action. View opens the stored
			' image, and Upload reads a local file into memory for the next save.
			If Me.lnkViewOrUpload.Text = "View" Then

				Me.ShowImage()

				' Exit Try jumps to Finally with fs still Nothing, so no stream is closed and the
				' cursor is reset.
				Exit Try

			Else

				If objFileDialog.ShowDialog() = DialogResult.OK Then
					Me.Modify()

				Else
					Exit Try

				End If

			End If

			Cursor.Current = Cursors.WaitCursor

			'	Get the image
			fs = New IO.FileStream(objFileDialog.FileName, IO.FileMode.OpenOrCreate, IO.FileAccess.Read)

			'If the file selected is larger than the maximum filesize allowed
			'then throw an error to the user telling them a photo this large is not allowed
			If fs.Length > Me.mlngMaxFileSize Then
				Throw New Exception("File is too large. Please make sure your image file is no larger than " & FormatFileSize(Me.mlngMaxFileSize) & ".")
			End If

			byt = New Byte(CInt(fs.Length) - 1) {}
			fs.Read(byt, 0, CInt(fs.Length))
			Me.mbytImage = byt
			Me.mlngImageFileSize = fs.Length
			' The local path becomes the resource location, which is what makes the save
			' validation pass for a new image.
			Me.mstrImageResourceLocation = objFileDialog.FileName
			Me.mintImageResourceTypeID = clsTFEnums.ImageResourceType.File	'file
			Me.mintImageSourceTypeID = clsTFEnums.ImageSourceTypes.TFConnectUserUpload	'User upload

			UpdateFileInfo()

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			' The stream is closed whether the read succeeds, the size check throws, or the dialog
			' was cancelled before any stream was opened.
			If fs Is Nothing Then
			Else
				fs.Close()
				fs = Nothing

			End If

			Cursor.Current = Cursors.Default

		End Try


	End Sub

	Private Sub tflvwImages_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwImages.ItemActivate

		' Double-clicking or activating a row runs whichever action the View/Upload link currently
		' shows, passing that link's first Link object.
		lnkViewOrUpload_LinkClicked(Me.lnkViewOrUpload, New LinkLabelLinkClickedEventArgs(Me.lnkViewOrUpload.Links(0)))

	End Sub

	Private Sub lnkCheckForNewImages_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheckForNewImages.LinkClicked

		Try

			Cursor.Current = Cursors.WaitCursor

			' The source type sent is ImageServer. The list is reloaded, with the first selected
			' item shown, only when the service reports new images.
			If DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).CheckWebForNewImages(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Me.mstrObjectType, Me.mintObjectID, clsTFEnums.ImageSourceTypes.ImageServer, pobjUser.UserName) Then
				SetObject(mstrObjectType, mintObjectID)

			End If

		Catch ex As Exception
			ShowErrorMsg(ex, False)

		Finally
			Cursor.Current = Cursors.Default

		End Try

	End Sub

#End Region

    Private Sub cboImageType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboImageType.SelectedIndexChanged

        If cboImageType.SelectedItem Is Nothing Then

            Me.mlngMaxFileSize = MAXFILESIZE

        Else

            ' Only the carrier packet type gets the 4MB limit. Any other type, including the blank
            ' entry, or no selection falls back to 2MB.
            If DirectCast(cboImageType.SelectedItem, ComboItem).ID = clsTFEnums.ImageTypes.CarrierPacket Then
                Me.mlngMaxFileSize = MAXFILESIZE_CARRIERPACKET
            Else
                Me.mlngMaxFileSize = MAXFILESIZE
            End If
        End If

    End Sub
End Class
