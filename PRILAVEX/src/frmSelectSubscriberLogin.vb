Option Compare Text

Imports System.Data

Public Class frmSelectSubscriberLogin
    Inherits frmTFBase

    Private mstrContextType As String

    Public Sub New(Optional ByVal strContextType As String = "SubscriberLogin")

        mstrContextType = strContextType
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With Option Compare Text this match ignores case. For any other context the list stays
        ' empty until the caller calls SetDataTable.
        If mstrContextType = "ChangeSubscriberID" Then
            SetDataTableForSubscriberID()
        End If

    End Sub

    Private Sub lnkOk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkOk.LinkClicked
        DialogResult = DialogResult.OK
    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
      Handles lnkCancel.LinkClicked
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub SetDataTableForSubscriberID()

        Dim objDT As DataTable = Nothing
        Dim objRow As System.Data.DataRow
        Dim objComboItem As ComboItem
        Dim strCombo As String

        Try
            ' This lists the subscribers of the user's own company, and the items carry
            ' SubscriberID, whereas SetDataTable stores SubscriberLoginID.
            objDT = DirectCast(pobjRemotingHelper.GetObject(System.Type.GetType("BridaLin.ISystemUtilities,BridaLin")), BridaLin.ISystemUtilities).GetCompanySubscribers(pRequestSettings, pobjUser.CompanyID).Tables(0)

            For Each objRow In objDT.Rows
                'Set the value of strCombo
                strCombo = CStr(objRow.Item("SubscriberName"))
                'Set the ID of combo box
                objComboItem = New ComboItem(strCombo, CInt(objRow.Item("SubscriberID")))
                'Add the combo item to the combobox list
                Me.cboCompanySubscribers.Items.Add(objComboItem)
            Next

            'Select the first item as selected item
            Me.cboCompanySubscribers.SelectedIndex = 0

        Catch ex As Exception

            ShowErrorMsg(ex, False)
        Finally

            ' The combo items hold only a name and an ID, so the table is not needed after
            ' loading.
            If Not objDT Is Nothing Then
                objDT.Dispose()
            End If

            objRow = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' An empty table makes the SelectedIndex assignment throw, and here nothing catches it.
    ''' </summary>
    Public Sub SetDataTable(ByVal objDT As DataTable)

        Dim objRow As DataRow
        Dim objComboItem As ComboItem
        Dim strCombo As String

        ' Items are appended rather than replaced, so a second call duplicates the list.
        For Each objRow In objDT.Rows
            'Set the value of strCombo
            strCombo = CStr(objRow.Item("CompanyName") & _
                 " - " & objRow.Item("SubscriberName"))

            'Set the ID of combo box
            objComboItem = New ComboItem(strCombo, CInt(objRow.Item("SubscriberLoginID")))

            'Add the combo item to the combobox list
            Me.cboCompanySubscribers.Items.Add(objComboItem)
        Next

        'Select the first item as selected item
        Me.cboCompanySubscribers.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This returns the same ID as SubscriberID, and its meaning depends on which method filled the
    ''' list. It throws when nothing is selected.
    ''' </summary>
    Public ReadOnly Property SubscriberLoginID() As Integer
        Get
            Return CType(Me.cboCompanySubscribers.SelectedItem, ComboItem).ID
        End Get
    End Property

    Public ReadOnly Property SubscriberID() As Integer
        Get
            Return CType(Me.cboCompanySubscribers.SelectedItem, ComboItem).ID
        End Get
    End Property

    Public ReadOnly Property SubscriberName() As String
        Get
            Return CType(cboCompanySubscribers.SelectedItem, ComboItem).Value
        End Get
    End Property

End Class
