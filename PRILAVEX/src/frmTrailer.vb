Option Compare Text
Option Strict On
Option Explicit On

Imports BridaLin

Public Class frmTrailer
	Inherits frmTFBase

#Region " Code added by the Windows Form Designer. "

Public Sub New()
    MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeForm()
    End Sub

    Public ReadOnly Property PolicyName() As String
        Get
            Return "Trailers"
        End Get
    End Property

    Private mintTrailerID As Integer
    Public Property TrailerID() As Integer
        Get
            ' Return the current trailer ID.
            Return mintTrailerID
        End Get
        Set(ByVal Value As Integer)
            Dim objTrailers As ITrailers
            Dim objRecDS As DataTable
            Dim objRecRow As DataRow
            Dim frm As Form

            Try
                ' If the value has been changed.  (Don't raise an error
                ' if the TrailerID is zero -- we use this to clear the form.)
                If Value <> 0 And Value <> mintTrailerID Then
                    ' Check to see if a form is already loaded for this record.
                    For Each frm In basFormUtilities.Forms
                        If frm.Name = "frmTrailer" Then
                            ' The Value <> mintTrailerID test above keeps this window from
                            ' matching itself here, so only another window showing the same record
                            ' counts.
                            If CType(frm, frmTrailer).TrailerID = Value Then
                                ' Already open.
                                Dispose()
                                ' This window is disposed before the throw, and the Catch below
                                ' reports the message.
                                Throw New Exception("This trailer record is already open.")
                            End If
                        End If
                    Next
                End If
                Cursor.Current = Cursors.WaitCursor
                ' Get an instance of the Trailer object and get the trailer DataSet.
                objTrailers = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITrailers,BridaLin")), ITrailers)
                objRecDS = objTrailers.GetTrailer(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)
                If objRecDS.Rows.Count = 0 Then
                    Throw New Exception("Trailer record not found.")
                End If
                objRecRow = objRecDS.Rows(0)

                ' Save the trailer ID.
                mintTrailerID = Value

                ' Populate the controls
                Populating = True
                txtTrailerNumber.Text = Nz(objRecRow("TrailerNumber"))
                txtTrailerDescription.Text = Nz(objRecRow("TrailerDescription"))
                txtComments.Text = Nz(objRecRow("Comments"))

            Catch objException As Exception
                mintTrailerID = 0
                ShowErrorMsg(objException, False)
            Finally
                Populating = False
                ' Modified is reset only after the text boxes are filled, so loaded values never
                ' count as edits.
                Modified = False
                ' Any failure has already set mintTrailerID to 0, so the window falls back to the
                ' no-record state.
                DeadScreen = (mintTrailerID = 0)
                Cursor.Current = Cursors.Default

                frm = Nothing

                UpdateUI()
                If Not objRecDS Is Nothing Then objRecDS.Dispose()
                objRecRow = Nothing
            End Try
        End Set
    End Property

    Public Sub NewTrailer()
        ' Create a new trailer record.
        Try
            ' Clear the fields.
            ClearFields(Me)

            ' Set the form modified so the ui will be updated.
            Modified = True

            ' Clear the trailer ID.
            mintTrailerID = 0
            ' With an ID of 0, DeadScreen must be False or UpdateUI disables the controls for the
            ' new record.
            DeadScreen = False

            ' Update the ui.
            UpdateUI()

            ' Set the initial focus.
            txtTrailerNumber.Focus()

        Catch objException As Exception
            DeadScreen = True
            ShowErrorMsg(objException, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub OpenTrailer()
        ' Use a find form to let the user select the trailer to open.
        ' Display the find form if it is already loaded, otherwise
        ' create a new instance.
        Try
            ' Unsaved edits are discarded only after the user confirms.
            If Modified Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            Dim frmFind As frmTrailerSearch
            frmFind = CType(basFormUtilities.Forms.Find("frmTrailerSearch"), frmTrailerSearch)
            If frmFind Is Nothing Then
                frmFind = New frmTrailerSearch
            End If
            ' ShowDialog fails on a form that is already visible, and the search form may be
            ' reused from an earlier open.
            frmFind.Visible = False
            frmFind.ReturnForm = Me
            frmFind.ShowDialog(pfrmMDIMain)
        Catch objException As Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub

    Public Sub SaveTrailer()
        Dim intTrailerID As Integer

        Try

            ' Both checks run before any service call. Whitespace-only input counts as empty.
            If Trim(txtTrailerNumber.Text) = "" Then
                Throw New Exception("Trailer number required.")
            End If

            If Trim(txtTrailerDescription.Text) = "" Then
                Throw New Exception("Trailer description required.")
            End If

            ' Save the data.
            Cursor.Current = Cursors.WaitCursor

            ' Save the trailer info
            intTrailerID = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITrailers,BridaLin")), ITrailers).SaveTrailer(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintTrailerID, Trim(txtTrailerNumber.Text), Trim(txtTrailerDescription.Text), Trim(txtComments.Text), pobjUser.UserName)
            ' Loading the returned ID rereads the stored record and clears Modified. When the ID
            ' is unchanged, the duplicate-window check is skipped.
            TrailerID = intTrailerID

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            UpdateUI()
        End Try
    End Sub

    Public Sub CancelTrailer()
        ' Cancel any changes.
        If mintTrailerID = 0 Then
            ClearFields(Me)
            Modified = False
            AddNew = False
            DeadScreen = True
            UpdateUI()
        Else
            ' Reload the data (that will restore the form)
            Modified = False
            ' Assigning the current ID skips the duplicate check and rereads the record from the
            ' service, discarding edits.
            TrailerID = mintTrailerID
        End If
    End Sub

    Public Sub DeleteTrailer()
        ' Delete the trailer record.
        Try

            If MsgBox("Are you sure you want to delete this trailer?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
            Cursor.Current = Cursors.WaitCursor
            ' The form is cleared only when the service returns True. On False, the record stays
            ' shown.
            If CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.ITrailers,BridaLin")), ITrailers).DeleteTrailer(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintTrailerID, pobjUser.UserName) Then
                ClearFields(Me)
                mintTrailerID = 0
                Modified = False
                DeadScreen = True
            End If

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        Finally
            UpdateUI()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

	Private Sub InitializeForm()
		' Initialize the form
		Try
            TFInitializeForm()
            Modified = False
			DeadScreen = True
			mintTrailerID = 0

		Catch objException As Exception
			ShowErrorMsg(objException, False)
		Finally
			UpdateUI()
		End Try

	End Sub

    Public Overrides Sub UpdateUI()
        Dim pfrm As frmMDIMain

        Try
            ' AddNew is True only for an unsaved new record: no ID yet and fields edited.
            AddNew = ((mintTrailerID = 0) And Modified)

            ' Update the app functions.
            pfrm = pfrmMDIMain
            pfrm.SetApplicationFunction("File.New", True)
            pfrm.SetApplicationFunction("File.Open", True)
            pfrm.SetApplicationFunction("File.Save", (Modified And (Not IsReadOnly)))
            pfrm.SetApplicationFunction("File.Print", False)
            pfrm.SetApplicationFunction("File.Undo", Modified)
            ' Delete needs a stored record, meaning a nonzero ID, and write access.
            pfrm.SetApplicationFunction("File.Delete", ((mintTrailerID <> 0) And (Not IsReadOnly)))

            ' Update all the controls.
            MyBase.UpdateUI()

            ' Set control availability.
            SetControlsEnabled(Me, ((mintTrailerID <> 0) Or (Not DeadScreen)))

        Catch objException As Exception
            ShowErrorMsg(objException, False)
        End Try
    End Sub

    Protected Overrides Sub UpdateDefaultButton()
    End Sub

#End Region

End Class
