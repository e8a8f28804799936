' Shows the load history of one driver in a list. Setting DriverID first looks through the open
' forms for one already showing that driver; if one is found, that form is brought forward and
' this instance is disposed. Otherwise the driver is fetched from the remote drivers service, the
' driver's name goes into the title, and the driver's loads fill the list. The columns and the
' "Open Load" context item are built in the constructor, before DriverID is set. F5 reloads the
' list, and opening a load is allowed only when CanViewLoad is True.
Imports System.ComponentModel

Public Class frmDriverLoadHistory
    Inherits PRILAVEX.frmTFBase

    ''' <summary>
    ''' Controls both whether the "Open Load" item is visible in UpdateUI and whether OpenLoad does
    ''' anything; it starts as False, so loads stay closed unless the caller sets it.
    ''' </summary>
    Public CanViewLoad As Boolean

    Private mmnuOpenLoad As MenuItem

    ''' <summary>
    ''' Set only after the service returns at least one row, so a driver that is not found leaves
    ''' the previous value in place.
    ''' </summary>
    Private mintDriverID As Integer

    Sub New()
        MyBase.New()

        InitializeComponent()

        InitializeForm()
    End Sub

    Public Property DriverID As Integer
        Get
            Return Me.mintDriverID
        End Get
        Set(value As Integer)
            ' Tells the Finally block what to do: dispose this instance because another form
            ' already shows the driver, or refresh the UI.
            Dim blnClosing As Boolean
            Dim frmTemp As Form
            Dim dsDriver As DataSet

            Try
                blnClosing = False

                'Make sure the form is not already open
                For Each frmTemp In basFormUtilities.Forms
                    If TypeOf frmTemp Is frmDriverLoadHistory Then
                        If DirectCast(frmTemp, frmDriverLoadHistory).DriverID = value Then
                            blnClosing = True
                            frmTemp.Show()
                            frmTemp.Focus()
                            ' Exit Property still runs the Finally block, which disposes this
                            ' instance because blnClosing is True.
                            Exit Property
                        End If
                    End If
                Next

                dsDriver = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriver(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, value)
                With dsDriver.Tables(0)
                    ' A first table with no rows means no such driver; the exception goes to the
                    ' caller, and the Finally block still calls UpdateUI.
                    If Not .Rows.Count = 0 Then
                        'Store driver ID & set variables
                        mintDriverID = value

                        Me.Text = "Driver Load History - " & Nz(dsDriver.Tables(0).Rows(0)("DriverName"))

                        'Load drivers data into form
                        Call GetDriverLoadHistory()
                    Else
                        Throw New Exception("Driver not found.")
                    End If
                End With

            Catch ex As Exception
                Throw ex
            Finally
                frmTemp = Nothing
                ' dsDriver is still Nothing if the remote call threw, so it must be checked before
                ' disposing.
                If dsDriver IsNot Nothing Then dsDriver.Dispose()

                If blnClosing Then
                    MyBase.Dispose()
                Else
                    Me.UpdateUI()
                End If
            End Try
        End Set
    End Property


    Private Sub GetDriverLoadHistory()
        Dim dsData As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            ' Errors here are shown to the user instead of being thrown, so a failed refresh
            ' leaves the list as it was.
            dsData = DirectCast(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IDrivers,BridaLin")), BridaLin.IDrivers).GetDriverLoadHistory(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, mintDriverID, 0, pobjUser.UserName)

            tflvwLoads.SetDataTable(dsData.Tables(0), "LoadID")

        Catch ex As Exception
            Call ShowErrorMsg(ex, False)
        Finally
            If dsData IsNot Nothing Then dsData.Dispose()
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub InitializeForm()

        MyBase.TFInitializeForm()

        SetupColumnHeaders()

        ' Built after the columns; UpdateUI still checks this field for Nothing before setting its
        ' visibility.
        mmnuOpenLoad = tflvwLoads.ContextMenu.MenuItems.Add("Open Load", AddressOf OpenLoad)

    End Sub

    Private Sub SetupColumnHeaders()

        With tflvwLoads
            ' Clears the list first so the column set is built from scratch each time.
            .TFClear()
            .TFAddColumn("LoadID", "Load ID", 100, HorizontalAlignment.Left, "ID")
            .TFAddColumn("LoadStatusDescription", "Status", 100, HorizontalAlignment.Center, "")
            .TFAddColumn("FirstStop", "Origin", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstPickupDateInt", "First Pickup", 80, HorizontalAlignment.Center, "TFDateInt")
            .TFAddColumn("LastStop", "Destination", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("NumberOfStops", "Stops", 80, HorizontalAlignment.Center, "Integer")
            .TFAddColumn("TotalActualWeight", "Weight", 100, HorizontalAlignment.Center, "Decimal(2)")
            .TFAddColumn("DefaultAgentContactName", "Default Carrier", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstBillToContactName", "First Customer", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("FirstPRONumber", "First PRO #", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Cleared before the base handler runs, so any Modified check the base class makes on
        ' closing sees False for this list.
        Me.Modified = False

        MyBase.OnClosing(e)
    End Sub

    Private Sub frmLoadSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F5 Then
            Call GetDriverLoadHistory()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            ' The list resizes only while the tracked form size is at least the minimum size. The
            ' width keeps equal margins on both sides, and the height leaves 8 pixels below. Any
            ' exception during resizing is swallowed.
            If ResizeFormWidth >= MinimumSize.Width Then
                tflvwLoads.Width = ClientSize.Width - (tflvwLoads.Left * 2)
            End If

            If ResizeFormHeight >= MinimumSize.Height Then
                tflvwLoads.Height = ClientSize.Height - tflvwLoads.Top - 8
            End If

        Catch ex As Exception
        End Try
    End Sub

    Public Overrides Sub UpdateUI()
        ' Visible only when exactly one row is selected, although OpenLoad handles every selected
        ' row; activating an item calls OpenLoad without checking this visibility.
        If mmnuOpenLoad IsNot Nothing Then mmnuOpenLoad.Visible = CanViewLoad And tflvwLoads.SelectedItems.Count = 1

        MyBase.UpdateUI()
    End Sub

    '////////////////////////////////////////////////////////////////////////////////
    ' Name:         tflvwLoads_ItemActivate
    ' Inputs:       N/A
    ' Returns:      N/A
    ' Description:  Used to bypass expanding the listview's contextmenu menu item
    '////////////////////////////////////////////////////////////////////////////////
    Private Sub tflvwLoads_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoads.ItemActivate
        ' OpenLoad ignores its sender and e, so passing the menu item here is only for the
        ' signature.
        OpenLoad(mmnuOpenLoad, New EventArgs())
    End Sub

    Private Sub OpenLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intLoadID As Integer
        Dim frmTemp As frmLoad

        Try
            If Not CanViewLoad Then Exit Sub

            'Make sure a load # is selected
            If tflvwLoads.SelectedItems.Count = 0 Then Exit Sub

            For Each item As ListViewItem In tflvwLoads.SelectedItems
                ' Each item's Tag is taken as the load ID; a Tag that CInt cannot convert ends the
                ' loop and shows an error.
                intLoadID = CInt(item.Tag)

                'instantiate new instance of a load form
                frmTemp = New frmLoad
                frmTemp.MdiParent = pfrmMDIMain

                'load form data using load number
                frmTemp.LoadID = intLoadID

                'If the load was not loaded, abort show
                If frmTemp.LoadID = intLoadID Then frmTemp.Show() Else frmTemp.Dispose()
            Next

        Catch ex As Exception
            ShowErrorMsg(ex, False)
        Finally
        End Try

    End Sub

End Class
