' A grid row control that edits one code name and its value, read from and written back to the
' base class's MemberDataRow. PopulateMemberValues reads the row's ValidationRule and picks one of
' three overlapping value editors, storing the choice in mctlCodeValue. OnResize lays out
' whichever editor is stored there, and UpdateDataRow saves from that same editor, so all three
' depend on this one field. It starts out as the text box, so layout and saving work before any
' row is loaded. Delete requests only raise DeleteMember to the owner.
Option Compare Text
Imports System.ComponentModel
Public Class ctlTFInvoiceCode
    Inherits ctlTFGridMember

    'Custom Events
    Public Event DeleteMember(ByVal Source As System.Object)

    'Private variables
    Private mctlCodeValue As Control

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Initialize Library code
        MyBase.TFInitializeControl()

    End Sub

#End Region

    ''' <summary>
    ''' The getter checks only the code name: a blank or whitespace-only name is invalid, anything
    ''' else is valid. A value passed to the setter goes to the base class, and the getter does not
    ''' read it.
    ''' </summary>
    Friend Overrides Property IsValid() As Boolean
        Get
            If Trim(txtCodeName.Text) = "" Then
                Return False
            Else
                Return True
            End If
        End Get
        Set(ByVal Value As Boolean)
            MyBase.IsValid = Value
        End Set
    End Property

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Try
            MyBase.OnResize(e)

            'Default mctlCodeValue
            If mctlCodeValue Is Nothing Then
                mctlCodeValue = txtCodeValue
            End If

            'Line everything up vertically
            panControls.Width = Me.Width
            panControls.Left = 0
            For Each ctlControl As Control In panControls.Controls
                ctlControl.Top = 0
            Next
            ' Example: with a width of 400 and a 50-wide link, the link's Left is 343. The name
            ' box gets 343 / 2 = 171.5, which becomes 172 when assigned to the Integer Width. So
            ' the name covers 0–172 and the value editor starts at 172 with the same width.
            lnkDelete.Left = panControls.Width - lnkDelete.Width - 7
            txtCodeName.Left = 0
            txtCodeName.Width = lnkDelete.Left / 2

            mctlCodeValue.Width = txtCodeName.Width
            mctlCodeValue.Left = txtCodeName.Left + txtCodeName.Width
            panControls.Height = txtCodeName.Height

            'Line up the labels
            If ShowHeader Then
                panHeader.Width = Me.Width
                panHeader.Left = 0
                panHeader.Visible = True
                panHeader.Top = 0
                For Each ctlControl As Control In panHeader.Controls
                    ctlControl.Top = 0
                Next
                lblCodeName.Left = txtCodeName.Left
                lblCodeValue.Left = mctlCodeValue.Left
                panHeader.Height = lblCodeName.Height
                panControls.Top = panHeader.Top + panHeader.Height
            Else
                panHeader.Visible = False
                panControls.Top = 0
            End If

            'Size the whole control
            Me.Height = panControls.Top + panControls.Height
        Catch ex As Exception
            'Suppress Errors -- Not critical
        End Try
    End Sub

    Friend Overrides ReadOnly Property MinimumWidth() As Integer
        Get
            Return 175
        End Get
    End Property

    ''' <summary>
    ''' This only raises the event. Removing the row and its data is left to whoever handles
    ''' DeleteMember.
    ''' </summary>
    Private Sub lnkDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDelete.LinkClicked
        RaiseEvent DeleteMember(Me)
    End Sub

    Friend Overrides Sub UpdateUI()

        'DESCRIPTION: Make sure field is required
        Dim IsRequired As Boolean
        Try

            If MemberDataRow Is Nothing Then
                IsRequired = False
            Else
                IsRequired = Nz(MemberDataRow.Item("IsRequired"), False)
            End If

            ' Delete is hidden on the new row. It is enabled only when the row is not new,
            ' CanDelete holds, the control is not read-only and the code is not required. All four
            ' editors follow IsReadOnly, hidden ones too, so a later editor switch needs no extra
            ' call.
            lnkDelete.Visible = Not IsNewRow
            lnkDelete.Enabled = Not IsNewRow And CanDelete And Not IsReadOnly And Not IsRequired
            txtCodeName.Enabled = Not Me.IsReadOnly
            cboCodeValue.Enabled = Not Me.IsReadOnly

            cboCodeValueList.Enabled = Not Me.IsReadOnly
            txtCodeValue.Enabled = Not Me.IsReadOnly
        Catch ex As Exception
            'Suppress Errors -- Not critical
        End Try
    End Sub

    ''' <summary>
    ''' Populating stays True while values load. The Finally resets it and refreshes the UI even
    ''' when loading throws, and the exception itself still goes to the caller.
    ''' </summary>
    Friend Overrides Sub PopulateMemberValues()
        Try
            'Set the populating value to true
            Me.Populating = True

            If MemberDataRow Is Nothing = False Then
                'Initialize Variables
                Dim strArray() As String
                Dim strListValue As String

                With MemberDataRow
                    'Assign Values
                    txtCodeName.Text = Nz(.Item("CodeName"))

                    'DESCRIPTION: Make sure field is required
                    If Nz(.Item("IsRequired"), False) Then
                        ' A required code keeps its name: the name box is locked and shown in
                        ' bold.
                        txtCodeName.AlwaysReadOnly = True
                        txtCodeName.Font = New Font(txtCodeName.Font, FontStyle.Bold)
                    End If

                    ' The rule is upper-cased before matching, so any letter case selects a
                    ' branch. An unknown or empty rule falls to the plain text box.
                    Select Case Nz(.Item("ValidationRule")).ToString.ToUpper()
                        Case "MUST BE IN LIST"

                            ' ValidationDetails is split on commas without trimming, so "A, B"
                            ' gives the items "A" and " B". A blank item is added first so the
                            ' value can be cleared.
                            mctlCodeValue = cboCodeValueList
                            cboCodeValue.Visible = False
                            cboCodeValueList.Visible = True
                            txtCodeValue.Visible = False

                            'Populate list
                            strArray = Nz(.Item("ValidationDetails")).Split(",")
                            cboCodeValueList.Items.Add("")
                            For Each strListValue In strArray
                                cboCodeValueList.Items.Add(strListValue)
                            Next

                            'Assign values to the control
                            If .Item("CodeValue").ToString() = "" Then
                                cboCodeValueList.Text = .Item("DefaultValue").ToString
                            Else
                                cboCodeValueList.Text = Nz(.Item("CodeValue"))
                            End If

                            ' If Text is still empty while a value is stored, the combo did not
                            ' take the saved value. The value is appended and selected so that
                            ' saving does not blank it.
                            If (cboCodeValueList.Text = "") And (Nz(.Item("CodeValue")) <> "") Then
                                'An invalid code value has been stored for this code
                                MsgBox("The value """ & Nz(.Item("CodeValue")) & """ is currently saved for the code """ & Me.txtCodeName.Text & """, but that value does not appear in the " & _
                                       "list of valid values." & vbNewLine & "The value """ & Nz(.Item("CodeValue")) & """ has been added to this list " & _
                                       "for backwards compatiblity only.", MsgBoxStyle.OkOnly, pstrMsgBoxTitle)
                                cboCodeValueList.Items.Add(Nz(.Item("CodeValue")))
                                cboCodeValueList.Text = Nz(.Item("CodeValue"))
                            End If

                        ' Here the list only offers suggestions; any typed text is kept, so no
                        ' blank item is needed.
                        Case "CAN BE IN LIST"
                            mctlCodeValue = cboCodeValue
                            cboCodeValue.Visible = True
                            cboCodeValueList.Visible = False
                            txtCodeValue.Visible = False

                            'Populate list
                            strArray = Nz(.Item("ValidationDetails")).Split(",")
                            For Each strListValue In strArray
                                cboCodeValue.Items.Add(strListValue)
                            Next

                            'Assign values to the control
                            If .Item("CodeValue").ToString() = "" Then
                                cboCodeValue.Text = .Item("DefaultValue").ToString
                            Else
                                cboCodeValue.Text = .Item("CodeValue").ToString
                            End If

                        Case Else
                            mctlCodeValue = txtCodeValue
                            cboCodeValue.Visible = False
                            cboCodeValueList.Visible = False
                            txtCodeValue.Visible = True

                            'Assign values to the control
                            If .Item("CodeValue").ToString() = "" Then
                                txtCodeValue.Text = .Item("DefaultValue").ToString
                            Else
                                txtCodeValue.Text = Nz(.Item("CodeValue"))
                            End If
                    End Select
                End With
            End If

        Finally
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' No fields are set here. The method only toggles Populating and refreshes enabled states.
    ''' </summary>
    Friend Overrides Sub PopulateDefaultValues()
        Try
            'Set the populating value to true
            Me.Populating = True

        Finally
            Me.Populating = False
            UpdateUI()
        End Try
    End Sub

    ''' <summary>
    ''' MemberDataRow must be set before this is called. The With block reads its columns directly.
    ''' </summary>
    Friend Overrides Sub UpdateDataRow()
        'Update database record
        With MemberDataRow
            .Item("CodeName") = txtCodeName.Text
            ' The value control chosen in PopulateMemberValues decides which control is saved, so
            ' these branches must match the validation rule cases there.
            If mctlCodeValue Is cboCodeValue Then
                .Item("CodeValue") = cboCodeValue.Text
            ElseIf mctlCodeValue Is cboCodeValueList Then
                .Item("CodeValue") = cboCodeValueList.Text
            Else
                .Item("CodeValue") = txtCodeValue.Text
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns to the plain text editor, matching the Case Else layout in PopulateMemberValues.
    ''' </summary>
    Friend Overrides Sub InitializeControl()
        cboCodeValue.Visible = False
        cboCodeValueList.Visible = False
        txtCodeValue.Visible = True
        mctlCodeValue = txtCodeValue
    End Sub

    ''' <summary>
    ''' Runs from the constructor after InitializeComponent, so the field holds a real control
    ''' before any data load.
    ''' </summary>
    Protected Overrides Sub TFInitializeControl()
        MyBase.TFInitializeControl()

        'since all controls are overlapped, 
        'we need the default the code value control to the text box
        mctlCodeValue = txtCodeValue
    End Sub

    Private Sub txtCodeName_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCodeName.Validating
        Try
            ' New rows are exempt, so an empty placeholder row can be left. On other rows a blank
            ' name cancels the focus change and sends the message through ShowErrorMsg.
            If Trim(txtCodeName.Text) = "" AndAlso Me.IsNewRow = False Then
                Throw New Exception("Code name is required.")
            End If
        Catch ex As Exception
            e.Cancel = True
            ShowErrorMsg(ex, False)
        End Try
    End Sub
End Class
