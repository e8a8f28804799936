' Searches zip/post codes through a remote zip code service and lets the user pick one. The find
' link sends the country, zip, city and state criteria, fills the list view with the results and
' shows the count in the title. Activating a row or pressing Enter on it opens the code in a new
' MDI child form. If ReturnForm is set, the code is instead written back to that form and this
' form closes with OK. Modified decides whether the find link is the default button, and Option
' Compare Text makes the zip code comparison below ignore case.
Option Compare Text

Imports System.ComponentModel

Friend Class frmZipCodesSearch
  Inherits frmTFBase

  ''' <summary>
  ''' Subitem indexes that match the column order built in SetupColumnHeaders.
  ''' </summary>
  Private Const SUBITEM_ZIPCODE As Integer = 0
  Private Const SUBITEM_COUNTRY As Integer = 1
  Private Const SUBITEM_CITY As Integer = 2
  Private Const SUBITEM_STATE As Integer = 3

  Private mstrCountry As String

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Initialize the form
    InitializeForm()

  End Sub

  ''' <summary>
  ''' Setting the country also sets the country picker, so the next search is filtered by it; the
  ''' getter returns the stored value, not the picker's current one.
  ''' </summary>
  Public Overloads Property Country() As String
    Get
      Country = mstrCountry
    End Get
    Set(ByVal Value As String)
      mstrCountry = Value
      tfcouCountry.Value = Value
    End Set
  End Property

  Private Sub InitializeForm()
		
		' Initialize the form
		MyBase.TFInitializeForm()

    'Set up the column headers
    SetupColumnHeaders()

  End Sub

  Private Sub OpenZipCode()

    Dim objItem As System.Windows.Forms.ListViewItem
    Dim objAddress As DataRow
    Dim frmNew As frmZipCodes
    Dim strZipCode As String
    Dim strCountry As String

    Try

      'Get the selected item
      objItem = tflvwZipCodes.SelectedItems.Item(0)

      'Get the zip/post code data
      objAddress = tflvwZipCodes.GetItem(CStr(objItem.Tag))

      strZipCode = CStr(objAddress("ZipCode"))
      strCountry = CStr(objAddress("Country"))

      If ReturnForm Is Nothing Then

        'Display the lookup
        frmNew = New frmZipCodes
        frmNew.MdiParent = basMain.pfrmMDIMain
        frmNew.ZipCode(strCountry) = strZipCode

        ' The value is read back after assignment; a different value means the lookup was canceled
        ' inside the form, so it is disposed instead of shown.
        If frmNew.ZipCode(strCountry) = strZipCode Then
          frmNew.Show()
        Else
          'The lookup was canceled within the form
          frmNew.Dispose()
        End If

      Else
        ' The ZipCode property is resolved at run time on whatever form ReturnForm holds.
        CObj(ReturnForm).ZipCode(strCountry) = strZipCode
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()

      End If

    Catch excep As Exception

      ShowErrorMsg(excep, False)

    Finally

      frmNew = Nothing

    End Try

  End Sub

  Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)

    ' Chr(13) is Enter; it opens a row only when one is selected and the list is enabled.
    If e.KeyChar = Chr(13) AndAlso (tflvwZipCodes.SelectedItems.Count <> 0 And tflvwZipCodes.Enabled) Then

      OpenZipCode()

    End If

  End Sub

  Public Overloads Overrides Sub UpdateUI()

    MyBase.UpdateUI()

    ' While criteria are modified, Enter runs the find link; otherwise there is no accept button.
    AcceptButton = CType(IIf(Modified, lnkFind, Nothing), System.Windows.Forms.IButtonControl)

  End Sub

  Private Sub lnkFind_LinkClicked(ByVal eventSender As System.Object, _
  ByVal eventArgs As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked

    Dim objZipCodes As BridaLin.IZipCodes
    Dim dsZipCodes As DataSet
    Dim intMaxResults As Integer

    Try

      System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

      objZipCodes = CType(basMain.pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.IZipCodes,BridaLin")), BridaLin.IZipCodes)

      dsZipCodes = objZipCodes.FindZipCodes(pRequestSettings, pobjUser.CompanyID, _
        tfcouCountry.Value, Trim(txtZipCode.Text), Trim(txtCity.Text), Trim(txtState.Text))

      'Get the max results - this value is set in the registry
      intMaxResults = 0
      Try
        ' A missing MaxResults table, row or value is swallowed and leaves 0, which hides the max
        ' part of the title.
        intMaxResults = CInt(Nz(dsZipCodes.Tables("MaxResults").Rows(0)("MaxResults"), 0))
      Catch excep As Exception
      End Try

      ' With 1 row and a max of 200, the title becomes "Search Zip/Post Codes (1 zip/post code
      ' found, 200 max)".
      Text = "Search Zip/Post Codes (" & dsZipCodes.Tables(0).Rows.Count _
           & IIf(dsZipCodes.Tables(0).Rows.Count = 1, " zip/post code", " zip/post codes") _
           & " found"


      If intMaxResults = 0 Then
        Text &= ")"
      Else
        Text &= ", " & intMaxResults & " max)"
      End If

      With tflvwZipCodes

        'Set up the column headers
        SetupColumnHeaders()

        'Put the data into the listview
        .SetDataTable(dsZipCodes.Tables(0), "ZipCode", "Country")

        ' Modified is cleared only when results exist, so an empty search keeps find as the accept
        ' button.
        If .Items.Count > 0 Then
          .Items.Item(0).Selected = True
          .Focus()
          Modified = False
        End If

      End With

    Catch excep As Exception

      ShowErrorMsg(excep, False)

    Finally

      If Not dsZipCodes Is Nothing Then dsZipCodes.Dispose()

      ' Runs even after an error, so AcceptButton always reflects the current Modified state.
      UpdateUI()

    End Try

  End Sub

  Private Sub SetupColumnHeaders()

    With tflvwZipCodes

      .TFClear()

      'Set up columns
      .TFAddColumn("ZipCode", "Zip/Post", 100, HorizontalAlignment.Left, "")
      .TFAddColumn("Country", "Country", 100, HorizontalAlignment.Left, "")
      .TFAddColumn("City", "City", 150, HorizontalAlignment.Left, "")
      .TFAddColumn("State", "State/Locale", 100, HorizontalAlignment.Left, "")

    End With

  End Sub

  Private Sub tflvwZipCodes_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwZipCodes.ItemActivate

    OpenZipCode()

  End Sub

  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    Try

      MyBase.OnResize(e)

      ' Each direction is resized only when it is at least the minimum size; for example, client
      ' width 600 with the frame at Left 8 gives a frame width of 584.
      If ResizeFormWidth >= Me.MinimumSize.Width Then
        'Redim the frame
        fraMain.Width = Me.ClientRectangle.Width - fraMain.Left * 2

        'Move and size the listview
        tflvwZipCodes.Width = fraMain.Width - tflvwZipCodes.Left * 2

        lnkFind.Left = fraMain.Width - 8 - lnkFind.Width
      End If

      If ResizeFormHeight >= Me.MinimumSize.Height Then
        'Size the frame
        fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8

        'Size the list view
        tflvwZipCodes.Height = fraMain.Height - 8 - tflvwZipCodes.Top
      End If

    Catch excep As Exception
    End Try
  End Sub

  Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
    ' indicate that the user does not need to be prompted before closing
    Modified = False

    ' Let the base class handle the event
    MyBase.OnClosing(e)
  End Sub

End Class
