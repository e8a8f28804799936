''' <summary>
''' Searches airports on a remote server by code, name, city, state and country, lists the matches,
''' and opens or hands back the chosen airport. Clicking the find link calls FindAirports, loads the
''' first result table keyed by AirportID, selects the first row and clears Modified. Activating an
''' item, or pressing Enter with a selection, reads that row's Tag as the ID. If ReturnForm is set,
''' the ID is given to it and the search closes; otherwise a new frmAirport opens under the MDI main
''' form.
''' </summary>
Friend Class frmAirportSearch
	Inherits frmTFBase

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()
    End Sub
	
	Public Overrides Sub UpdateUI()
        ' Enter runs the search only while the criteria are modified; once a search finds rows,
        ' Enter falls through to OnKeyPress and opens the selected airport instead.
        AcceptButton = IIf(Modified, lnkFind, Nothing)
	End Sub

    Private Sub SetupColumnHeaders()
        With tflvwAirports
            .TFClear()
            .TFAddColumn("AirportCode", "Code", 50, HorizontalAlignment.Left, "")
            .TFAddColumn("AirportName", "Airport Name", 150, HorizontalAlignment.Left, "")
            .TFAddColumn("AirportCity", "City", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("AirportState", "State/Locale", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("AirportZip", "Zip/Post", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("AirportCountry", "Country", 100, HorizontalAlignment.Left, "")
        End With
    End Sub
	
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Both a selection and an enabled list are needed, so Enter on an empty result list
            ' does nothing.
            If tflvwAirports.SelectedItems.Count <> 0 And tflvwAirports.Enabled = True Then
                OpenAirportCode()
            End If
        End If
    End Sub
	
    Public Sub Dereference(ByRef frm As System.Windows.Forms.Form)
        ' Clearing ReturnForm when it is the given form makes later picks open a new frmAirport
        ' instead of writing to that form.
        If ReturnForm Is frm Then
            ReturnForm = Nothing
        End If
    End Sub
	
    Private Sub InitializeForm()
        TFInitializeForm()
        SetupColumnHeaders()
    End Sub

    Private Sub tflvwAirports_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwAirports.ItemActivate
        OpenAirportCode()
    End Sub
	
    Private Sub OpenAirportCode()
        Dim lngAirportID As Integer
        Dim objNewForm As frmAirport

        Try
            ' With no selected item, Item(0) throws, and the Catch below ignores it, so nothing
            ' opens.
            lngAirportID = CInt(tflvwAirports.SelectedItems.Item(0).Tag)

            If ReturnForm Is Nothing Then
                objNewForm = New frmAirport
                objNewForm.MdiParent = pfrmMDIMain
                objNewForm.AirportID = lngAirportID
                ' The new form is shown only if it kept the assigned ID; otherwise it is disposed
                ' unseen.
                If objNewForm.AirportID = lngAirportID Then
                    objNewForm.Show()
                Else
                    objNewForm.Dispose()
                End If
            Else
                ' Return mode hands the ID to the calling form and closes this search.
                ReturnForm.AirportID = lngAirportID
                Me.Close()
            End If

        Catch exc As Exception
            'do nothing
        Finally
            objNewForm = Nothing
        End Try
    End Sub
	
	Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim objRemoteServer As BridaLin.IAirports
        Dim dsAirports As DataSet
        Dim intMaxResults As Integer
        Dim exc As Exception

        Try
            Cursor.Current = Cursors.WaitCursor
            objRemoteServer = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAirports,BridaLin"))

            dsAirports = objRemoteServer.FindAirports(pRequestSettings, _
                                                      pobjUser.CompanyID, _
                                                      0, _
                                                      txtAirportCode.Text, _
                                                      txtAirportName.Text, _
                                                      txtCity.Text, _
                                                      txtState.Text, _
                                                      txtCountry.Text)

            intMaxResults = 0
            Try
                ' The MaxResults table is optional: if the table or row is missing the error is
                ' ignored and 0 is kept, and Nz turns a null value into 0 as well.
                intMaxResults = CInt(Nz(dsAirports.Tables("MaxResults").Rows(0).Item("MaxResults"), 0))
            Catch exc
            End Try
            ' Example: 1 row with a max of 50 gives "Search Airports (1 airport found, 50 max)"; 3
            ' rows with no max gives "(3 airports found)".
            Text = "Search Airports" & " (" & dsAirports.Tables(0).Rows.Count & IIf(dsAirports.Tables(0).Rows.Count = 1, " airport", " airports") & " found"
            If intMaxResults = 0 Then
                Text = Text & ")"
            Else
                Text = Text & ", " & intMaxResults & " max)"
            End If

            With tflvwAirports
                'setup columns again due to re-sort on column click:
                SetupColumnHeaders()
                .SetDataTable(dsAirports.Tables(0), New String() {"AirportID"})
                If .Items.Count > 0 Then
                    .Items.Item(0).Selected = True
                    .Focus()
                    ' Modified stays True when nothing is found, so Enter repeats the search.
                    Modified = False
                End If
            End With

        Catch exc
            ShowErrorMsg(exc, False)
        Finally
            ' The cursor reset and UpdateUI run whether the search worked or failed.
            Cursor.Current = Cursors.Default
            If Not dsAirports Is Nothing Then
                dsAirports.Dispose()
            End If
            UpdateUI()
        End Try
	End Sub
	
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' Example: client width 600 with fraMain.Left 8 gives a frame 584 wide.
            If ResizeFormWidth >= MinimumSize.Width Then
                'resize frame across form:
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)

                'resize listview:
                tflvwAirports.Width = fraMain.Width - (tflvwAirports.Left * 2)

                'move link to far right:
                lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                'resize frame:
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8

                'resize listview:
                tflvwAirports.Height = fraMain.Height - 8 - tflvwAirports.Top
            End If

        Catch exc As Exception
            'do nothing
        End Try
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base handler runs, so the base closing logic sees the
        ' form as unmodified.
        Modified = False
        MyBase.OnClosing(e)
    End Sub

	Private Sub lblAirportName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAirportName.Click

	End Sub
End Class
