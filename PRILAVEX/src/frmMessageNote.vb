#Region " Imports "
Imports BridaLin
#End Region

Public Class frmMessageNote

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.InitializeForm()
    End Sub


#End Region

#Region " Implementation "

#Region " Initialization "

    ' Initialize form properties and controls.
    Private Sub InitializeForm()
        ' Call TFInitializeForm to initialize the form nonspecific stuff.
        Me.TFInitializeForm()
    End Sub

#End Region

#End Region

    Public Sub SetPayloadDataset(ByVal objDS As DataSet)
        Try
            ' Set flag to avoid triggering other events.
            Populating = True

            'The dataset should have at least one row; only the first row is used.
            Dim objRow As DataRow
            Dim blnerror As Boolean = False
            Try
                ' A null dataset, a missing table or an empty table all end up as the same
                ' not-found message.
                objRow = objDS.Tables(0).Rows(0)
            Catch ex As Exception
                blnerror = True
            End Try

            If blnerror Then
                Throw New Exception("Message note could not be found in the dataset.")
            End If

            ' A missing Message column or a DBNull value throws here and is shown by the outer
            ' handler; the text box keeps its earlier text.
            txtNote.Text = CType(objRow("Message"), String)
        Catch exError As Exception
            ' Display an error message.
            ShowErrorMsg(exError, False)
        Finally
            ' Cleared even after an error.
            Populating = False
        End Try
    End Sub
End Class
