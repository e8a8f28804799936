Option Compare Text

Imports System.Runtime.Remoting
Imports System.Data.SqlClient
Imports BridaLin

Partial Friend Class frmAirport
    Inherits frmTFBase

    ''' <summary>
    ''' 0 means no saved airport. That value enables add mode, disables Delete and unlocks the code
    ''' field in UpdateUI.
    ''' </summary>
    Private mintAirportID As Integer

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeForm must follow InitializeComponent because it works on the created controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        InitializeForm()
    End Sub

    ''' <summary>
    ''' A fixed name, the same for every instance.
    ''' </summary>
    Public ReadOnly Property PolicyName() As String
        Get
            PolicyName = "Airports"
        End Get
    End Property

    Public Sub CancelAirport()
        '------------------------------------------------------------------------------
        'Purpose: Cancel all changes since last save by reopening the last Airport saved.
        '
        'Date Created: 02/15/2001
        '
        '  02/16/2001  Populating properties set from within property Set.
        '------------------------------------------------------------------------------

        '--------------------------------------------------------------------------
        'If no Airport has been saved yet, then the user is effectively cancelling
        'the new Airport process.  As a result, abandon all changes and close the
        'Airport window.
        '--------------------------------------------------------------------------
        If mintAirportID = 0 Then
            ' With nothing saved, undo means abandoning the new record, so the window closes
            ' instead of reloading.
            Me.Close()
            Exit Sub
        End If

        'Reset to the pristine state.  This sets Modified to False if it was True.
        Me.Modified = False

        ' Setting the same ID reloads the saved record from the service, overwriting the unsaved
        ' edits in the controls.
        Me.AirportID = mintAirportID

        'Reopen object using the last AirportID.
        Me.UpdateUI()

    End Sub

    Public Sub NewAirport()
        '----------------------------------------------------------------------------------------------------------------------
        'Purpose: Add a Airport to the system.
        '
        'Date Created: 02/15/2001
        '----------------------------------------------------------------------------------------------------------------------

        Try

            '-------------------------------------------------------------------------------
            'If the Airport has been saved and no changes have been made, then set the
            'property to allow an add of a new Airport.
            '-------------------------------------------------------------------------------
            If Me.Modified Then
                ' Answering No keeps the current record and its edits untouched.
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            Call ClearFields(Me)
            ' Marked modified straight away so Save and Undo are available for the blank record.
            Me.Modified = True

            '----------------------------------------------------------------------------------------------------------
            'It's possible that the user had saved a Airport and then choose New.
            'The current Airport ID must be reset to prevent a delete from occurring.
            'DO NOT CLEAR THE PROPERTY () since this event may be triggered from the menu.
            'If the property is cleared, then the user could potentially delete the current
            'Airport without being able to undo the deletion.
            '----------------------------------------------------------------------------------------------------------
            mintAirportID = 0
            ' DeadScreen must be cleared, or UpdateUI would disable every control while the ID is
            ' 0.
            Me.DeadScreen = False
            Me.AddNew = True

            ' A new airport starts with the user's default country.
            tfcouCountry.Value = pobjUser.DefaultCountry

            Me.UpdateUI()

            'Put the focus on the first control
            Me.txtAirportCode.Focus()

        Catch ex As Exception

            ' A failed reset leaves the form unusable. UpdateUI disables the controls while
            ' DeadScreen is set and the ID is 0.
            Me.DeadScreen = True
            ShowErrorMsg(ex, False)

        Finally
            ' Finally also runs after the Exit Sub on a declined prompt, so the menus are
            ' refreshed in every path.
            Me.UpdateUI()

        End Try
    End Sub

    Public Sub OpenAirport()

        '--------------------------------------------------------------------------
        'Purpose: Open a saved Airport and place in Airports view mode.
        '
        'Date Created: 02/13/2001
        '--------------------------------------------------------------------------
        Try

            '------------------------------------------------------------------------------
            'Ask if user wants to abandon current changes (if any modifications have been
            'made).
            '------------------------------------------------------------------------------
            If Me.Modified Then
                If MsgBox("Abandon changes?", MsgBoxStyle.YesNo, pstrMsgBoxTitle) = MsgBoxResult.No Then Exit Sub
            End If

            ' One search window is shared and reused if it already exists.
            Dim frmAirprtSearch As frmAirportSearch = Forms.Find("frmAirportSearch")

            If frmAirprtSearch Is Nothing Then
                frmAirprtSearch = New frmAirportSearch
            End If

            'Set ReturnForm property.
            frmAirprtSearch.ReturnForm = Me

            'Open the Airport Search Window.
            frmAirprtSearch.MdiParent = Nothing
            ' A modal dialog can't be an MDI child or already visible, so both are cleared before
            ' ShowDialog.
            frmAirprtSearch.Visible = False
            ' This blocks until the search closes. The chosen airport comes back through
            ' ReturnForm, not through a return value.
            frmAirprtSearch.ShowDialog(pfrmMDIMain)

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        End Try

    End Sub

    Public Sub SaveAirport()

        '--------------------------------------------------------------------------
        'Purpose: Save a changed Airport or add a new Airport.
        '
        'Date Created: 02/13/2001
        '--------------------------------------------------------------------------
        Dim objAirports As IAirports

        Try

            ' The remote object is obtained before validation, so a connection failure is reported
            ' ahead of missing-field messages.
            objAirports = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAirports,BridaLin"))
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            'Airport code is required.
            If Trim(txtAirportCode.Text) = "" Then
                ' Validation failures are thrown and reported by the Catch block, so the save call
                ' is never reached.
                Throw New Exception("Airport code required.")
            End If

            'Airport name is required.
            If Trim(txtAirportName.Text) = "" Then
                Throw New Exception("Airport name required.")
            End If

            'City is required.
            If Trim(txtCity.Text) = "" Then
                Throw New Exception("Airport city required.")
            End If

            'Call the BE's save method passing the ID. 
            'If the ID is new, then the BE is expected to return the new PK of this new Airport.
            Me.AirportID = objAirports.SaveAirport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAirportID, UCase(Trim(txtAirportCode.Text)), Trim(txtAirportName.Text), Trim(txtCity.Text), Trim(txtState.Text), Trim(txtZip.Text), Trim(tfcouCountry.Value), pobjUser.UserName)
            ' Only a save that went through clears Modified; a refused or failed one keeps the edits
            ' marked, so closing or opening another airport still asks before abandoning them.
            Me.Modified = False

        Catch ex As Exception

            ShowErrorMsg(ex, False)

        Finally
            objAirports = Nothing
            ' The cursor is restored in every path, including a failed validation.
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    Public Sub DeleteAirport()

        '--------------------------------------------------------------------------
        'Purpose: Delete current Airport (and all of its subordinate records).
        '
        'Date Created: 02/28/2001
        '
        '  03/06/04 Now calls object's Delete method with UserName
        '    rather than UserID
        '--------------------------------------------------------------------------
        Dim objAirports As IAirports         'Airport object.

        Try

            '----------------------------------------------------------------------------------------------------------
            'Warn user of the consequences of deleting the current Airport.
            '----------------------------------------------------------------------------------------------------------
            If MsgBox("Are you sure you want to delete this airport?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, pstrMsgBoxTitle) = MsgBoxResult.No Then
                ' The prompt defaults to No, so pressing Enter never deletes.
                Exit Sub
            End If

            ' The remote object is fetched only after the user confirms.
            objAirports = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAirports,BridaLin"))

            '----------------------------------------------------------------------------------------------------------
            'Delete the Airport and all subordinate components.
            '----------------------------------------------------------------------------------------------------------
            If objAirports.DeleteAirport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintAirportID, pobjUser.UserName) Then
                ' Cleared before closing so the form closes in an unmodified state.
                Me.Modified = False

                'Close the form.
                Me.Close()
            End If

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally

            ' Runs even after the form has been closed by a successful delete.
            Me.UpdateUI()

        End Try

    End Sub

    Public Overrides Sub UpdateUI()

        '----------------------------------------------------------------
        'Purpose: Update the UI based on the current state.
        '
        'Date Created: 02/08/2001
        '----------------------------------------------------------------

        Try

            ' Add mode means an unsaved record with pending edits, e.g. ID 0 and Modified True
            ' gives AddNew True.
            Me.AddNew = (mintAirportID = 0 And Me.Modified)

            With pfrmMDIMain
                .SetApplicationFunction("File.New", True)
                .SetApplicationFunction("File.Open", True)
                ' Save needs pending edits and write permission. Delete needs a saved record and
                ' write permission.
                .SetApplicationFunction("File.Save", Me.Modified And Not Me.IsReadOnly)
                .SetApplicationFunction("File.Print", False)
                .SetApplicationFunction("File.Undo", Me.Modified)
                .SetApplicationFunction("File.Delete", (Not mintAirportID = 0) And Not Me.IsReadOnly)
            End With

            ' The base update runs after the menu state is set here.
            MyBase.UpdateUI()

            'Enable all controls on the form.
            If mintAirportID <> 0 Or Not Me.DeadScreen Then
                ' Controls are disabled only when no airport is loaded and DeadScreen was set by a
                ' failed NewAirport.
                SetControlsEnabled(Me, True)
            Else
                SetControlsEnabled(Me, False)
            End If

            ' This must run after the form-wide enable, because it reads the Enabled state just
            ' set. The code field is editable only while the record is unsaved (ID 0).
            SetControlsEnabled(txtAirportCode, txtAirportCode.Enabled And mintAirportID = 0)

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        End Try
    End Sub

    Public Property AirportID() As Integer

        '----------------------------------------------------------------------------
        'Purpose: Assign current Airport to the bound fields on the form.
        '
        'Date Created: 02/14/2001
        '----------------------------------------------------------------------------
        Get

            '----------------------------
            'Return the Airport's ID.
            '----------------------------
            Return mintAirportID

        End Get

        Set(ByVal Value As Integer)

            Dim dataRow As DataRow
            Dim dtAirportData As DataTable = Nothing

            'Keep track of a Airport window that's already open (if any so that the open window can be the active window).
            Dim frmAirportWindow As System.Windows.Forms.Form
            'Flag used to indicate that the Airport is already open.
            Dim blnIsAirportAlreadyOpen As Boolean

            Try

                blnIsAirportAlreadyOpen = False

                '----------------------------------------------------------------------------------------------------------
                'If the Airport will be changing, then ensure that the Airport isn't already open.
                '----------------------------------------------------------------------------------------------------------

                '-----------------------------------------
                'Ensure that this Airport isn't open.
                '-----------------------------------------
                If Value <> 0 And Value <> mintAirportID Then
                    ' Only look for a duplicate window when switching to a different nonzero ID.
                    ' Reloading the current ID (as CancelAirport does) would otherwise find this
                    ' window and reject itself.
                    For Each frmAirportWindow In Forms
                        If TypeOf (frmAirportWindow) Is frmAirport Then
                            If DirectCast(frmAirportWindow, frmAirport).AirportID = Value Then
                                ' The duplicate window is disposed before the throw. The flag
                                ' keeps the Finally block from running UpdateUI on a disposed
                                ' form.
                                Me.Dispose()
                                blnIsAirportAlreadyOpen = True
                                Throw New Exception("This airport is already open.")
                            End If
                        End If
                    Next frmAirportWindow
                End If

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                '----------------------------------------------------------------------------------------------------------
                'If the value is zero, then a new Airport is being added.
                '----------------------------------------------------------------------------------------------------------
                If Value = 0 Then
                    ' Exit Property still runs the Finally block, so Populating is reset, the
                    ' cursor restored and UpdateUI called. mintAirportID is left unchanged.
                    Exit Property
                End If

                Dim objAirport As IAirports = pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IAirports,BridaLin"))

                '-----------------------------------------------------------------------------------------------------------------
                'Get the Airport data.
                '-----------------------------------------------------------------------------------------------------------------
                dtAirportData = objAirport.GetAirport(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, Value).Tables(0)

                '-----------------------------------------------------------------------------------------------------------------------------
                'Set the AddNew flag (obj property for detecting if a new Airport is being added or a Airport being saved)
                'to False since this method is only called if the user is opening a saved Airport.
                '-----------------------------------------------------------------------------------------------------------------------------
                Me.AddNew = False

                ' Populating stays True while the controls are filled and is always reset in
                ' Finally, even when the fetch throws.
                Me.Populating = True

                '---------------------------------------------------------------------------------------------------------------
                'If the Airport doesn't exist, then reset the Airport ID.
                '---------------------------------------------------------------------------------------------------------------
                If dtAirportData.Rows.Count = 0 Then
                    ' When no row comes back, the ID drops to 0 but the controls keep whatever
                    ' they showed before. The form then behaves as an unsaved record.
                    mintAirportID = 0
                Else
                    '-----------------------------------------------------------------------------------------
                    'Populate Airport fields.
                    '-----------------------------------------------------------------------------------------
                    dataRow = dtAirportData.Rows(0)

                    ' The ID is taken only once a row exists, so mintAirportID never points at a
                    ' missing record.
                    mintAirportID = Value

                    'Form should be in an unmodified state.
                    Me.Modified = False

                    '-----------------------------------------------------------------------------------------
                    '-----------------------------------------------------------------------------------------
                    'Populate screen controls with data from the Airport record.
                    '-----------------------------------------------------------------------------------------
                    '-----------------------------------------------------------------------------------------
                    'Airport Code
                    '-----------------------------------------------------------------------------------------
                    txtAirportCode.Text = Nz(dataRow("AirportCode"))

                    '-----------------------------------------------------------------------------------------
                    'Airport Name
                    '-----------------------------------------------------------------------------------------
                    txtAirportName.Text = Nz(dataRow("AirportName"))

                    '-----------------------------------------------------------------------------------------
                    'Airport City
                    '-----------------------------------------------------------------------------------------
                    txtCity.Text = Nz(dataRow("AirportCity"))

                    '-----------------------------------------------------------------------------------------
                    'Airport State
                    '-----------------------------------------------------------------------------------------
                    txtState.Text = Nz(dataRow("AirportState"))

                    '-----------------------------------------------------------------------------------------
                    'Airport Zip
                    '-----------------------------------------------------------------------------------------
                    txtZip.Text = Nz(dataRow("AirportZip"))

                    '-----------------------------------------------------------------------------------------
                    'Airport Country
                    '-----------------------------------------------------------------------------------------
                    Me.tfcouCountry.Value = Nz(dataRow("AirportCountry"))
                End If

            Catch ex As Exception
                ShowErrorMsg(ex, False)

            Finally
                Me.Populating = False

                'Show the default cursor.  This line was placed here because we want the cursor to be default when the user is asked if
                '(s)he would like to add data to the Airport screen.
                System.Windows.Forms.Cursor.Current = Cursors.Default

                'Free allocated resources.
                dataRow = Nothing
                ' dtAirportData is still Nothing when Value is 0 or the fetch failed before
                ' assignment.
                If Not dtAirportData Is Nothing Then
                    dtAirportData.Dispose()
                End If

                ' Skipped only when this window was disposed as a duplicate.
                If blnIsAirportAlreadyOpen = False Then
                    Me.UpdateUI()
                End If

            End Try

        End Set

    End Property

    Private Sub InitializeForm()
        TFInitializeForm()
    End Sub

    ''' <summary>
    ''' The shared search window can outlive this form, so it is told to drop this form as its
    ''' return target.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        Dim frmAirprtSearch As System.Windows.Forms.Form

        'Reset the ReturnForm property.
        frmAirprtSearch = Forms.Find("frmAirportSearch")
        If Not frmAirprtSearch Is Nothing Then
            DirectCast(frmAirprtSearch, frmAirportSearch).Dereference(Me)
        End If

        MyBase.OnClosed(e)

    End Sub
#End Region

End Class
