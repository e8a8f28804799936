Option Compare Text

''' <summary>
''' Search screen for stored cards. It filters by one contact and a cardholder name, and hands the
''' chosen card back to ReturnForm.
''' </summary>
Public Class frmCreditCardSearch

    ''' <summary>
    ''' Zero means no contact is selected. The setter and the code lookup reset it to zero on blank
    ''' or unknown input.
    ''' </summary>
    Private mintContactID As Integer
    Private mbContactCodeModified As Boolean

    ''' <summary>
    ''' Initializes a new instance of the search form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        InitializeForm()
    End Sub

    ''' <summary>
    ''' Sets the contact ID search value
    ''' </summary>
    ''' <value>The contact ID integer value</value>
    ''' <remarks></remarks>
    Public WriteOnly Property ContactID() As Integer
        Set(ByVal intContactID As Integer)
            Dim tblContact As DataTable
            Try
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                'Make sure the creditCard contact exists
                If intContactID <> 0 Then
                    ' Checks the ID before it is accepted. An unknown ID falls back to zero, which
                    ' clears both boxes.
                    tblContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, intContactID, False).Tables(0)
                    If tblContact.Rows.Count = 0 Then
                        MsgBox("Contact record could not be found.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        intContactID = 0
                    End If
                End If

                mintContactID = intContactID

                If mintContactID = 0 Then
                    Me.txtContactCode.Text = ""
                    txtContactName.Text = ""
                Else
                    ' This branch runs only when the lookup ran and returned a row, so tblContact
                    ' is set here.
                    Me.txtContactCode.Text = Nz(tblContact.Rows(0).Item("ContactCode"))
                    txtContactName.Text = Nz(tblContact.Rows(0).Item("ContactName"))
                End If
            Catch objException As Exception
                basErrorHandler.ShowErrorMsg(objException, False)
            Finally
                If Not tblContact Is Nothing Then tblContact.Dispose()
                ' Runs even after an error or a reset to zero, so the screen is always marked
                ' modified and refreshed.
                Modified = True
                UpdateUI()
                System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Initializes the screen
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeForm()
        Me.TFInitializeForm()
        SetupColumnHeaders()
    End Sub

    ''' <summary>
    ''' Resets the headers in the search result control.
    ''' </summary>
    ''' <remarks>This is required short term because listviews aren't recreated by framework at run time.</remarks>
    Private Sub SetupColumnHeaders()
        With tflvwResults
            .TFClear()

            .TFAddColumn("CreditCardID", "ID", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardType", "Card Type", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardName", "Name on Card", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardNumberLast4", "Last 4", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("CreditCardExpirationDateFormatted", "Expires", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With
    End Sub

    ''' <summary>
    ''' Retains the original position of the controls relative to the sides while resizing
    ''' </summary>
    ''' <param name="e">Specifies the evetn that triggered this method</param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            If Me.ResizeFormWidth >= Me.MinimumSize.Width Then
                ' Keeps the right margin equal to the left offset. For example, client width 439
                ' and Left 6 give a frame width of 427.
                fraMain.Width = Me.ClientRectangle.Width - (fraMain.Left * 2)

                'Control Attached to Right Margin
                tflvwResults.Width = Me.fraMain.Width - (Me.tflvwResults.Left * 2)
                lnkFind.Left = Me.fraMain.Width - 8 - lnkFind.Width
            End If

            If Me.ResizeFormHeight >= Me.MinimumSize.Height Then
                ' For example, client height 263 with Top -3 gives 263 + 3 - 8 = 258.
                fraMain.Height = Me.ClientRectangle.Height - fraMain.Top - 8

                'Control Attached to Bottom Margin
                tflvwResults.Height = Me.fraMain.Height - 8 - tflvwResults.Top
            End If

        Catch objException As Exception
            'Error resizing may occur during minimization
        End Try
    End Sub

    Private Sub txtContactCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Enter
        ' The code is looked up on Leave only when the text changed after focus arrived, so
        ' tabbing through does not trigger a remote call.
        mbContactCodeModified = False
    End Sub

    Private Sub txtContactCode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.TextChanged
        mbContactCodeModified = True
    End Sub

    Private Sub txtContactCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactCode.Leave
        Dim tblContact As DataTable
        Try
            If mbContactCodeModified = True Then
                'If the search box is blank initialize it back to null
                If Trim(txtContactCode.Text) = "" Then
                    ' Going through the setter clears the name and marks the screen modified, the
                    ' same as picking no contact.
                    Me.ContactID = 0
                Else
                    'See if this is a valid ID, if so look up the name
                    tblContact = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContact(pRequestSettings, pobjUser.CompanyID, pobjUser.SearchContextSubscriberID, txtContactCode.Text).Tables(0)
                    If tblContact.Rows.Count = 0 Then
                        MsgBox("Invalid contact code.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                        ' An invalid code clears the fields directly and skips the setter, so
                        ' Modified and UpdateUI are not touched.
                        txtContactCode.Text = ""
                        txtContactName.Text = ""
                        mintContactID = 0
                        txtContactCode.Focus()
                    Else
                        Me.ContactID = tblContact.Rows(0).Item("ContactID")
                    End If
                End If
            End If
        Catch objException As Exception
            basErrorHandler.ShowErrorMsg(objException, False)
        Finally
            ' The setter and the clearing above both change the text and raise TextChanged.
            ' Resetting the flag here stops that from forcing another lookup.
            mbContactCodeModified = False
            If Not tblContact Is Nothing Then tblContact.Dispose()
        End Try
    End Sub

    Private Sub lnkGetContactCode_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkGetContactCode.LinkClicked
        Dim frmSearch As frmContactSearch
        Try
            frmSearch = New frmContactSearch
            frmSearch.ReturnForm = Me
            frmSearch.ShowDialog(pfrmMDIMain)
        Catch objException As Exception
            basErrorHandler.ShowErrorMsg(objException, False)
        Finally
            ' ShowDialog does not dispose the form on close. UpdateUI runs whether or not a
            ' contact was picked.
            If Not frmSearch Is Nothing Then frmSearch.Dispose()
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Searches for records in the database based on the credit card search fields.
    ''' </summary>
    ''' <param name="sender">Specifies the object that triggered this method</param>
    ''' <param name="e">Specifies the even that triggered this method</param>
    ''' <remarks></remarks>
    Private Sub lnkFind_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFind.LinkClicked
        Dim dstResults As DataSet

        Try
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            'Enforce leaving lookup control in order to retrieve latest activeid selection
            If Me.ActiveControl Is txtContactCode Then
                ' A typed code that has not been resolved yet is resolved here, so mintContactID
                ' is current before the search uses it.
                txtContactCode_Leave(New Object, New System.EventArgs)
            End If

            dstResults = CType(pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts).GetContactCreditCards(pRequestSettings, pobjUser.CompanyID, pobjUser.SubscriberID, 0, mintContactID, txtCreditCardName.Text, pobjUser.UserName)

            With tflvwResults
                ' Columns are rebuilt before every bind, not only at startup.
                SetupColumnHeaders()
                .SetDataTable(dstResults.Tables(0), New String() {"CreditCardID"})
                ' For example, 1 row gives "(1 record found)" and 3 rows give "(3 records found)".
                Me.Text = "Search Credit Cards (" & dstResults.Tables(0).Rows.Count & IIf(dstResults.Tables(0).Rows.Count = 1, " record", " records") & " found)"
                If .Items.Count > 0 Then
                    .Items(0).Selected = True
                    Me.tflvwResults.Focus()
                    ' Modified is cleared only when rows come back. An empty result leaves it as
                    ' it was.
                    Me.Modified = False
                End If
            End With
        Catch objException As Exception
            basErrorHandler.ShowErrorMsg(objException, False)
        Finally
            If Not dstResults Is Nothing Then dstResults.Dispose()
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected credit card record on double click
    ''' </summary>
    ''' <param name="sender">Specifies the object that triggered this method</param>
    ''' <param name="e">Specifies the even that triggered this method</param>
    ''' <remarks></remarks>
    Private Sub tflvwResults_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tflvwResults.ItemActivate
        ' MultiSelect is False, so index 0 is the only selected item. Its Tag must convert with
        ' CInt.
        Dim intCreditCardID As Integer = CInt(tflvwResults.SelectedItems(0).Tag)
        If ReturnForm Is Nothing Then
            Throw New Exception("This search cannot be used to open a credit card record.  Access credit cards from the contact screen.")
        End If
        ' Late-bound call: ReturnForm must expose a settable CreditCardID member, or it fails at
        ' run time.
        CObj(ReturnForm).CreditCardID = intCreditCardID
        Me.Close()
    End Sub

End Class
