' Presents a load's stops so the user can pick some to attach to an invoice. A caller passes the
' load DataSet, an invoice screen ID and an agent contact ID to SetStopDataRowForInvoice, which
' calls DisplayLoadStops to copy the stops not yet linked to that invoice into a separate table
' bound to the list view. On OK, each selected stop becomes a new LoadInvoiceStops row handed to
' ReturnForm.AddStopToInvoice. The form disposes the DataSet when it closes.
Option Compare Text

Partial Public Class frmLoadStops
  Inherits frmTFBase

  Private mintLoadStopScreenID As Integer
  Private mintLoadInvoiceScreenID As Integer
  Private mobjDRStop As Data.DataRow
  Private mobjDSLoadSet As Data.DataSet
  Private mintLoadID As Integer
  Private mstrFormContext As String
  ''' <summary>
  ''' Only stops whose AgentContactID equals this value are checked against existing invoice links.
  ''' </summary>
  Private mintAgentContactID As Integer

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    Call InitializeForm()
  End Sub

  ''' <summary>
  ''' Entry point that must run before the form is shown. It reads LoadID from the first Loads row,
  ''' so an empty Loads table raises an error, which ShowErrorMsg reports.
  ''' </summary>
  Public Sub SetStopDataRowForInvoice(ByRef objDR As Data.DataRow, ByRef objDSLoadSet As Data.DataSet, ByVal intLoadInvoiceScreenID As Integer, ByVal intAgentContactID As Integer)
    Try
      mstrFormContext = "Invoice"
      Me.Populating = True
      mintLoadID = objDSLoadSet.Tables("Loads").Rows(0)("LoadID")
      mintAgentContactID = intAgentContactID
      mobjDRStop = objDR
      mobjDSLoadSet = objDSLoadSet
      mintLoadInvoiceScreenID = intLoadInvoiceScreenID
      Call DisplayLoadStops()
    Catch exc As Exception
      Call ShowErrorMsg(exc, False)
    End Try
  End Sub

  Private Sub SetupColumnHeaders()

    Dim strSOM As String

    ' Option Compare Text makes the "Metric" test case-insensitive, so "metric" also gets the
    ' kilometre heading.
    strSOM = Nz(mobjDSLoadSet.Tables(0).Rows(0)("SystemOfMeasurement"))

    With tflvwLoadStops
      .TFClear()
      .TFAddColumn("StopSequence", "No", 30, Windows.Forms.HorizontalAlignment.Left, "Integer")
      .TFAddColumn("StopName", "Name", 120, Windows.Forms.HorizontalAlignment.Left, "")
      .TFAddColumn("PickupOrDropoff", "Pick/Drop", 80, Windows.Forms.HorizontalAlignment.Center, "Pickup/Dropoff")
      .TFAddColumn("InvoiceCount", "Invoiced", 60, Windows.Forms.HorizontalAlignment.Center, "")
      .TFAddColumn("StopCity", "City", 100, Windows.Forms.HorizontalAlignment.Left, "")
      .TFAddColumn("StopState", "State/Loc", 60, Windows.Forms.HorizontalAlignment.Center, "")
      .TFAddColumn("PickupOrDropoffDateTimeBeginInt", "Date", 80, Windows.Forms.HorizontalAlignment.Center, "TFDateInt")
      .TFAddColumn("TotalPallets", "Pallets", 60, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      .TFAddColumn("TotalPieces", "Pieces", 60, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      .TFAddColumn("TotalActualWeight", "Act. Weight", 100, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      .TFAddColumn("TotalDimWeight", "Dim Weight", 100, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      .TFAddColumn("TotalCube", "Cube", 80, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      If strSOM = "Metric" Then
        .TFAddColumn("TotalMileage", "Distance (Km)", 80, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      Else
        .TFAddColumn("TotalMileage", "Mileage", 80, Windows.Forms.HorizontalAlignment.Center, "Decimal(2)")
      End If

    End With

  End Sub

  Private Sub DisplayLoadStops()

    Dim drStop As Data.DataRow
    Dim drStopSet As Data.DataRow
    Dim drInvoice As Data.DataRow
    Dim booIsAssignedToInvoice As Boolean
    Dim dtDest As Data.DataTable

    Try
      ' Clone copies only the schema, so the list view is bound to copies and never to the
      ' DataSet's own LoadStops rows.
      dtDest = mobjDSLoadSet.Tables("LoadStops").Clone
      ' Walks the first load's child stops through the LoadsToLoadStops relation.
      For Each drStopSet In mobjDSLoadSet.Tables("Loads").Rows(0).GetChildRows("LoadsToLoadStops")

        booIsAssignedToInvoice = False
        ' Stops belonging to another agent skip this check and are always listed.
        If drStopSet("AgentContactID") = mintAgentContactID Then
          ' Deleted rows are skipped, because reading their current values throws.
          For Each drInvoice In mobjDSLoadSet.Tables("LoadInvoiceStops").Rows
            If Not drInvoice.RowState = DataRowState.Deleted Then
              ' For example, if stop screen ID 5 already has a live LoadInvoiceStops row with
              ' invoice screen ID 3, and this form was opened for invoice 3, then stop 5 is
              ' hidden.
              If drInvoice("LoadStopScreenID") = drStopSet("LoadStopScreenID") And drInvoice("LoadInvoiceScreenID") = mintLoadInvoiceScreenID Then
                booIsAssignedToInvoice = True
                Exit For
              End If
            End If
          Next
        End If
        If Not booIsAssignedToInvoice Then
          drStop = dtDest.NewRow
          drStop.ItemArray = drStopSet.ItemArray
          dtDest.Rows.Add(drStop)
        End If
      Next

      With tflvwLoadStops
        SetupColumnHeaders()
        ' LoadStopScreenID is the row key, and lnkOk_LinkClicked reads it back from each item's
        ' Tag.
        .SetDataTable(dtDest, "LoadStopScreenID")
        tflvwLoadStops.PerformSort("StopSequence", System.Windows.Forms.SortOrder.Ascending)
      End With

    Catch exc As Exception
      Call ShowErrorMsg(exc, False)
    Finally
      drStopSet = Nothing
      drInvoice = Nothing
      dtDest = Nothing
      drStop = Nothing
      ' Runs even after an error, so the OK link always reflects the current selection.
      UpdateUI()
    End Try
  End Sub

  Public Overrides Sub UpdateUI()
    Call MyBase.UpdateUI()
    lnkOk.Enabled = (tflvwLoadStops.SelectedItems.Count > 0)
  End Sub

  Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
    Me.Modified = False
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOk.LinkClicked
    Dim lvi As ListViewItem
    Dim intStopScreenID As Integer
    Dim drLoadInvoiceStop As Data.DataRow
    Dim drLoadStops As Data.DataRow
    Dim drLoadInvoices As Data.DataRow
    Dim intLoadStopID As Integer
    Dim intLoadInvoiceID As Integer
    Dim objReturnForm As Object

    Try

      ' A screen ID of 0 skips the lookup, so LoadInvoiceID stays 0 on the new rows.
      If (Not mintLoadInvoiceScreenID = 0) Then
        For Each drLoadInvoices In mobjDSLoadSet.Tables("LoadInvoices").Rows
          If drLoadInvoices("LoadInvoiceScreenID") = mintLoadInvoiceScreenID Then
            intLoadInvoiceID = drLoadInvoices("LoadInvoiceID")
            Exit For
          End If
        Next
      End If

      For Each lvi In tflvwLoadStops.SelectedItems
        intStopScreenID = lvi.Tag
        ' NewRow gives a detached row with the table's schema. It is not added to LoadInvoiceStops
        ' here; AddStopToInvoice receives it.
        drLoadInvoiceStop = mobjDSLoadSet.Tables("LoadInvoiceStops").NewRow
        drLoadInvoiceStop("LoadStopScreenID") = intStopScreenID
        drLoadInvoiceStop("LoadInvoiceScreenID") = mintLoadInvoiceScreenID
        drLoadInvoiceStop("LoadInvoiceID") = intLoadInvoiceID


        ' Translates the screen ID taken from the list into the stop's LoadStopID.
        For Each drLoadStops In mobjDSLoadSet.Tables("LoadStops").Rows
          If drLoadStops("LoadStopScreenID") = intStopScreenID Then
            intLoadStopID = drLoadStops("LoadStopID")
            Exit For
          End If
        Next

        drLoadInvoiceStop("LoadStopID") = intLoadStopID

        ' ReturnForm is held as Object, so AddStopToInvoice is resolved at run time.
        objReturnForm = Me.ReturnForm
        objReturnForm.AddStopToInvoice(drLoadInvoiceStop)
      Next

      Me.Modified = False
      ' Setting DialogResult closes the form when it is shown modally.
      Me.DialogResult = Windows.Forms.DialogResult.OK
    Catch exc As Exception
      Call ShowErrorMsg(exc, False)
    End Try
  End Sub

  Private Sub tflvwLoadOrders_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwLoadStops.ItemActivate
    ' Activating an item, for example by double-clicking it, behaves like clicking OK. The first
    ' link of lnkOk supplies the event arguments.
    Call lnkOk_LinkClicked(sender, New LinkLabelLinkClickedEventArgs(lnkOk.Links(0)))
  End Sub

  Private Sub InitializeForm()
    Me.TFInitializeForm()
    Me.Width = 500
    Me.Height = 208
    ' Several stops can be chosen at once; lnkOk_LinkClicked creates one invoice-stop row per
    ' selected item.
    tflvwLoadStops.MultiSelect = True
  End Sub

  Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
    If mobjDSLoadSet IsNot Nothing Then
      ' The DataSet passed in by the caller is disposed here, so the caller should not rely on it
      ' after this form closes.
      mobjDSLoadSet.Dispose()
    End If
    mobjDSLoadSet = Nothing
    mobjDRStop = Nothing
    MyBase.OnClosed(e)
  End Sub

  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    Try
      MyBase.OnResize(e)

      ' Layout changes only when the size is at least the minimum, keeping 8-pixel margins. For
      ' example, with a client width of 500 and an OK link 60 wide, the OK link's left edge is 432
      ' and the list ends at 424.
      If ResizeFormWidth >= Me.MinimumSize.Width Then
        lnkOk.Left = (Me.ClientRectangle.Width - 8) - lnkOk.Width
        tflvwLoadStops.Width = (lnkOk.Left - 8) - tflvwLoadStops.Left
        lnkCancel.Left = lnkOk.Left
      End If

      If ResizeFormHeight >= Me.MinimumSize.Height Then
        tflvwLoadStops.Height = ((Me.ClientRectangle.Height - tflvwLoadStops.Top) - 8)
      End If

    Catch exc As Exception

    End Try
  End Sub
End Class
