''' <summary>
''' Lists the credit cards stored for one contact and lets the user add or edit them through the
''' frmCreditCard dialog. Assigning ContactID drives everything: it saves the ID, fetches the cards
''' through a BridaLin.IContacts object obtained from the remoting helper, binds them to
''' tflvwCreditCards and refreshes the link states. The add/edit handler reuses that setter to
''' reload the list after the dialog returns OK, so ContactID must be set before the links are used.
''' UpdateUI enables Edit and Delete only for a single selection, and OnResize keeps the list,
''' button panel and Close link aligned as the form grows or shrinks.
''' </summary>
Public Class frmContactCreditCards
    Inherits PRILAVEX.frmTFBase

#Region "Private declarations"
    ''' <summary>
    ''' Contact whose cards are shown; the add/edit dialog and the reload after it both use this
    ''' same ID.
    ''' </summary>
    Dim mintContactID As Int32
#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Initialize any components declared WithEvents outside of designer code.

        InitializeForm()

        'Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Setting this reloads the list rather than only storing the value, so assigning the current
    ''' ID again is how the form refreshes.
    ''' </summary>
    Public Property ContactID() As Integer
        Get
            Return mintContactID
        End Get
        Set(ByVal intContactID As Integer)
            Dim dsCreditCards As DataSet = Nothing
            Dim objContacts As BridaLin.IContacts

            Try
                objContacts = CType(basMain.pobjRemotingHelper.GetObject(Type.GetType("BridaLin.IContacts,BridaLin")), BridaLin.IContacts)

                'Save this ContactID for later (ie. when editing or adding cards)
                mintContactID = intContactID

                'Get the credit cards
                dsCreditCards = objContacts.GetContactCreditCards(basMain.pRequestSettings, basMain.pobjUser.CompanyID, basMain.pobjUser.SubscriberID, 0, intContactID, "", basMain.pobjUser.UserName)

                With tflvwCreditCards
                    ' Rows are keyed by CreditCardID, the same column the edit handler reads back
                    ' through GetItem.
                    .SetDataTable(dsCreditCards.Tables("CreditCards"), New String() {"CreditCardID"})
                End With

            Catch ex As Exception
                basErrorHandler.ShowErrorMsg(ex, False)
            Finally
                If Not dsCreditCards Is Nothing Then
                    ' The finally block releases the DataSet and then calls UpdateUI, so the link
                    ' states are recalculated whether or not the load succeeded.
                    dsCreditCards.Dispose()
                    dsCreditCards = Nothing
                End If
                UpdateUI()
            End Try
        End Set
    End Property

#End Region

#Region "Private functions/procedures"

    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            ' Columns are defined here at construction, before any rows are bound by the ContactID
            ' setter.
            SetupColumnHeaders()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub SetupColumnHeaders()
        With tflvwCreditCards
            .TFClear()
            .TFAddColumn("CreditCardID", "ID", 80, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardType", "Card Type", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardName", "Name on Card", 100, HorizontalAlignment.Left, "")
            .TFAddColumn("CreditCardNumberLast4", "Last 4", 60, HorizontalAlignment.Center, "")
            .TFAddColumn("CreditCardExpirationDateFormatted", "Expires", 80, HorizontalAlignment.Center, "")
            .TFAddColumn("CreatedUserName", "Created By", 100, HorizontalAlignment.Left, "")
            ' The last argument is a format name; CreatedDate is the only column given one.
            .TFAddColumn("CreatedDate", "Created", 100, HorizontalAlignment.Center, "TFDateTime")
        End With
    End Sub

#End Region

#Region "Public functions/procedures"

    Public Overrides Sub UpdateUI()
        ' Edit and Delete act on a single card, so they are enabled only when exactly one row is
        ' selected; Add needs no selection.
        Dim blnEntitySelected As Boolean = (tflvwCreditCards.SelectedItems.Count = 1)

        lnkAdd.Enabled = True
        lnkEdit.Enabled = blnEntitySelected
        lnkDelete.Enabled = blnEntitySelected

        MyBase.UpdateUI()
    End Sub
#End Region

#Region "Control event handlers"

    Private Sub lnkAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEdit.LinkClicked, lnkAdd.LinkClicked
        Dim intCreditCardID As Integer
        Dim dlg As frmCreditCard
        Dim dr As DialogResult

        Try
            ' One handler serves both links: Add passes CreditCardID 0 to the dialog, and Edit
            ' passes the selected card's ID.
            If sender Is lnkAdd Then
                intCreditCardID = 0
            Else
                ' SelectedItems(0) exists here because UpdateUI disables Edit unless exactly one
                ' row is selected; the item's Tag is the key used to find its row.
                intCreditCardID = CInt(tflvwCreditCards.GetItem(CStr(tflvwCreditCards.SelectedItems(0).Tag))("CreditCardID"))
            End If

            dlg = New frmCreditCard(mintContactID)
            dlg.CreditCardID = intCreditCardID
            dr = dlg.ShowDialog(basMain.pfrmMDIMain)

            ' Only an OK result reloads; reassigning ContactID reruns the setter's fetch and bind.
            If dr = Windows.Forms.DialogResult.OK Then
                'refresh credit card lists
                ContactID = mintContactID
            End If

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

    Private Sub lnkClose_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClose.LinkClicked
        Close()
    End Sub
#End Region

#Region "Control event handlers"

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            'widths
            If ResizeFormWidth >= Me.MinimumSize.Width Then
                With fraCreditCards
                    ' Example: with a client width of 600, a frame Left of 8, a panel width of 100
                    ' and a list Left of 8, the frame becomes 584 wide, the list 584-5-100-5-8 =
                    ' 466, and the panel sits at 8+466+5 = 479, leaving a 5-pixel gap.
                    .Width = Me.ClientRectangle.Width - (.Left * 2)

                    With tflvwCreditCards
                        .Width = fraCreditCards.Width - 5 - panCreditCards.Width - 5 - .Left
                    End With
                    panCreditCards.Left = tflvwCreditCards.Left + tflvwCreditCards.Width + 5
                End With
            End If

            'heights
            If ResizeFormHeight >= Me.MinimumSize.Height Then
                With fraCreditCards
                    ' The frame keeps an 8-pixel bottom margin, and the list a 5-pixel margin
                    ' inside the frame; the panel copies the list height.
                    .Height = Me.ClientRectangle.Height - .Top - 8
                    tflvwCreditCards.Height = .Height - tflvwCreditCards.Top - 5
                End With
                panCreditCards.Height = tflvwCreditCards.Height
                ' Pins the Close link to the bottom of the button panel.
                lnkClose.Top = panCreditCards.Height - lnkClose.Height
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub lnkDelete_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        Try
            ' Every delete attempt is reported to the user as an error message through the shared
            ' error handler.
            Throw New Exception("Credit card deletion is not currently supported. Please contact your system administrator.")

        Catch ex As Exception
            basErrorHandler.ShowErrorMsg(ex, False)
        End Try
    End Sub

#End Region

#Region "Toolstrip event handlers"

#End Region
End Class
