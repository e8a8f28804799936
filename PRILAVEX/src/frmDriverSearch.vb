' Provides a driver search form. On construction it builds the list columns and fills the status
' combo from a remote driver-status query. Search sends the trimmed criteria to the remote
' FindDrivers call, fills the list view from the first result table and puts the result count in
' the title. Activating a row runs OpenDriver, which either opens a new MDI driver form or, when
' ReturnForm is set, hands back the selected DriverID and ends the dialog with OK. Modified
' decides, through UpdateUI, whether Enter runs a search or opens the selected driver.
Option Compare Text
Option Strict Off
Option Explicit On
Imports BridaLin.clsTFEnums
Public Class frmDriverSearch
    Inherits frmTFBase

    Private mstrDriverNumber As String
    ''' <summary>
    ''' Makes sure the driver number box gets focus only on the first activation, not each time the
    ''' form is reactivated.
    ''' </summary>
    Dim mbActivated As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        InitializeForm()

    End Sub

    Public WriteOnly Property DriverNumber() As String
        Set(ByVal Value As String)
            txtDriverNumber.Text = Trim(Value)
            mstrDriverNumber = Trim(Value)

            If mstrDriverNumber <> "" Then
                ' Calls the Find link handler directly with event args built from its first link,
                ' so assigning a non-empty number runs Search at once.
                lnkFind_LinkClicked(lnkFind, New LinkLabelLinkClickedEventArgs(lnkFind.Links(0)))
            End If
        End Set
    End Property

	
	Public WriteOnly Property LastName() As String
        Set(ByVal Value As String)
            txtLastName.Text = Trim(Value)
        End Set
	End Property


    ''' <summary>
    ''' Selects the combo item whose ID matches the given status; if none matches, the current
    ''' selection is left as it was.
    ''' </summary>
    Public Sub SetStatus(ByVal intStatusID As DriverStatusID)

        Dim itmStatus As ComboItem
        For Each itmStatus In cboDriverStatus.Items
            If itmStatus.ID = intStatusID Then
                cboDriverStatus.SelectedItem = itmStatus
                Exit For
            End If
        Next itmStatus
    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwDrivers
            ' SetupColumnHeaders runs again on every Search, so the list is cleared first and then
            ' rebuilt with the same ten columns.
            .TFClear()

            .TFAddColumn("DriverNumber", "Number", 75, HorizontalAlignment.Left, "")
            .TFAddColumn("DriverStatusDescription", "Status", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("LastName", "Last", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstName", "First", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("TaxIDNumber", "Tax ID No", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("PhysicalExpDateInt", "Physical Expiration", 100, HorizontalAlignment.Left, "TFDateInt")
            .TFAddColumn("LocationState", "Last Known State", 75, HorizontalAlignment.Left, "")
            .TFAddColumn("DriverPhone1", "Phone", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("Active", "Active?", 50, HorizontalAlignment.Left, "Y/N")
            .TFAddColumn("Insured", "Insured?", 100, HorizontalAlignment.Left, "Y/N")

        End With

    End Sub

    Private Sub tflvwDriver_ItemActivate(ByVal sender As Object, ByVal e As EventArgs) Handles tflvwDrivers.ItemActivate
        OpenDriver()
    End Sub

    Private Sub InitializeForm()
        Dim drStatus As DataRow
        Dim driversBO As BridaLin.IDrivers

        Call TFInitializeForm()
        Me.Width = 536
        Me.Height = 392
        Call SetupColumnHeaders()

        driversBO = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers)

        ' The blank first item has ID 0, the same value Search sends when no status is selected,
        ' so choosing it applies no status filter.
        cboDriverStatus.Items.Add(New ComboItem("", 0))

        For Each drStatus In driversBO.GetDriverStatuses(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID).Tables(0).Rows
            With drStatus
                cboDriverStatus.Items.Add(New ComboItem(.Item("DriverStatusDescription"), .Item("DriverStatusID")))
            End With
        Next


        ' The status combo has just been filled in code, so it is not counted as an edit; UpdateUI
        ' then leaves AcceptButton unset.
        Modified = False
        UpdateUI()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)
            ' Lays out only when the base reports a size at or above the minimum. For example,
            ' with fraMain.Left at 8 and a client width of 520, the frame becomes 504 wide, with
            ' equal margins on both sides.
            If ResizeFormWidth >= MinimumSize.Width Then
                fraMain.Width = ClientRectangle.Width - (fraMain.Left * 2)
                tflvwDrivers.Width = fraMain.Width - (tflvwDrivers.Left * 2)

                ' Right-aligns the Find link with the list's right edge, and places Cancel in the
                ' same column.
                lnkFind.Left = tflvwDrivers.Left + tflvwDrivers.Width - lnkFind.Width
                lnkCancel.Left = lnkFind.Left
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                fraMain.Height = ClientRectangle.Height - fraMain.Top - 8
                tflvwDrivers.Height = fraMain.Height - 8 - tflvwDrivers.Top
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub OpenDriver()
        Dim intDriverID As Integer
        Dim frmDriver As frmDriver

        Try
            ' With no selected row, Item(0) throws and the catch reports the error without opening
            ' anything.
            intDriverID = tflvwDrivers.SelectedItems.Item(0).Tag

            If ReturnForm Is Nothing Then
                frmDriver = New frmDriver
                frmDriver.MdiParent = pfrmMDIMain
                frmDriver.DriverID = intDriverID

                ' The new form is shown only if its DriverID reads back as the requested ID;
                ' otherwise it is disposed without being shown.
                If frmDriver.DriverID = intDriverID Then
                    frmDriver.Show()
                Else
                    frmDriver.Dispose()
                End If
            Else
                ' Uses a late-bound call (Option Strict Off), so any return form with a DriverID
                ' property works here. Setting DialogResult then closes a form that was shown
                ' modally.
                CObj(ReturnForm).DriverID = intDriverID

                DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally
            frmDriver = Nothing
        End Try

    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Try
            If e.KeyChar = Chr(13) Then
                ' Here And is bitwise. A True Enabled value converts to -1, so a Count of 1 gives
                ' 1, which is true. A False value gives 0.
                If tflvwDrivers.SelectedItems.Count And tflvwDrivers.Enabled Then
                    OpenDriver()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub UpdateUI()
        MyBase.UpdateUI()

        ' While the criteria are being edited, Enter triggers Find. After a search clears
        ' Modified, Enter falls through to OnKeyPress, which opens the selected driver.
        Me.AcceptButton = IIf(Modified, lnkFind, Nothing)

        ' The Cancel link is shown only when the form is not an MDI child.
        lnkCancel.Visible = MdiParent Is Nothing

    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        ' Resets the title, removing the result-count suffix that Search added.
        Text = "Find Drivers"

        MyBase.OnClosed(e)
    End Sub

    Public Sub Search()
        Dim odsResults As DataSet
        Dim iMaxResults As Integer = 0
        Dim iStatusID As Integer
        Dim drivBO As BridaLin.IDrivers

        Try
            Cursor.Current = Cursors.WaitCursor
            If cboDriverStatus.SelectedItem Is Nothing Then
                iStatusID = 0
            Else
                iStatusID = CType(cboDriverStatus.SelectedItem, ComboItem).ID
            End If

            drivBO = pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin"))

            ' Passes subscriber ID 0 when the subscriber option is unchecked, which widens the
            ' search past the user's own subscriber.
            odsResults = drivBO.FindDrivers(pRequestSettings, _
                                  pobjUser.CompanyID, _
                                  IIf(optSearchInSubscriber.Checked, pobjUser.SubscriberID, 0), _
                                  Trim(txtDriverNumber.Text), _
                                  Trim(txtFirstName.Text), "", _
                                  Trim(txtLastName.Text), _
                                  Trim(txtTaxIDNumber.Text), _
                                  Trim(txtLocationState.Text), _
                                  iStatusID, _
                                  chkActiveOnly.Checked, _
                                  chkPhysicalExpired.Checked, _
                                  chkInsured.Checked)


            Try
                ' The MaxResults table is optional. If it is missing or empty, the inner catch
                ' leaves iMaxResults at 0.
                iMaxResults = Nz(odsResults.Tables("MaxResults").Rows(0).Item("MaxResults"), 0)
            Catch ex As Exception

            End Try

            ' For example, 1 row with a max of 500 gives "Search Drivers (1 driver found, 500
            ' max)". 3 rows with no max give "Search Drivers (3 drivers found)".
            Text = "Search Drivers (" & CStr(odsResults.Tables(0).Rows.Count) & IIf(odsResults.Tables(0).Rows.Count = 1, " driver", " drivers") & " found"
            If iMaxResults = 0 Then
                Text &= ")"
            Else
                Text &= ", " & CStr(iMaxResults) & " max)"
            End If

            With tflvwDrivers
                Call SetupColumnHeaders()
                ' DriverID is passed as the key column, and OpenDriver reads the driver ID from
                ' the selected item's Tag.
                .SetDataTable(odsResults.Tables(0), "DriverID")

                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    ' Clearing Modified after a search that returns results makes Enter open the
                    ' selected first row instead of searching again.
                    Modified = False

                    .Focus()
                End If
            End With

        Catch ex As Exception
            ShowErrorMsg(ex, False)

        Finally

            ' If FindDrivers threw an exception, odsResults is still Nothing, so the dispose is
            ' guarded.
            If Not odsResults Is Nothing Then
                odsResults.Dispose()
            End If
        
            ' Running this in Finally keeps AcceptButton in step with Modified whether the search
            ' succeeded or failed.
            UpdateUI()
        End Try


    End Sub

    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Search()
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.Close()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Modified is cleared before the base handler runs, so the base sees no pending edits when
        ' the form closes.
        Modified = False

        MyBase.OnClosing(e)
    End Sub


    Private Sub lnkClearQuickSearch_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClearQuickSearch.LinkClicked
        Call ClearFields(fraMain)
        ' After the fields are cleared, the search scope goes back to the user's own subscriber.
        optSearchInSubscriber.Checked = True
    End Sub


    Protected Overrides Sub OnActivated(ByVal e As System.EventArgs)
        If mbActivated = False Then
            mbActivated = True
            txtDriverNumber.Focus()
        End If

        MyBase.OnActivated(e)
    End Sub

End Class
