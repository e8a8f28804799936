' Saves an already generated ActiveReports section document to disk as HTML, PDF, RTF, TIFF, text
' or Excel. The caller sets ReportDocument, and optionally DefaultExportFileName, before showing
' the form. GetSelectedFileType turns the checked option button into an enum_FileType. GetFileName
' uses that type to set up a save dialog, and the save link handler confirms any overwrite, runs
' the matching exporter on the document and closes the form. Option Compare Text makes the string
' comparisons against "" case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Export.Html.Section
Imports GrapeCity.ActiveReports.Export.Image.Tiff.Section
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.Export.Word.Section
Imports GrapeCity.ActiveReports.Export.Excel.Section
Imports GrapeCity.ActiveReports.Export.Xml.Section

Public Class frmReportViewerExport
    Inherits frmTFBase

#Region "Viewer Form Options"
    ''' <summary>
    ''' Suggested name for the save dialog, applied only when non-empty.
    ''' </summary>
    Private mstrDefaultExportFileName As String
#End Region

#Region "Constructor Code"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Runs after InitializeComponent because it sets optFileTypePDF, which must already exist.
        InitializeForm()
    End Sub

#End Region

#Region "Form Initialization"
    Private Sub InitializeForm()
        Try
            TFInitializeForm()
            Me.StartPosition = FormStartPosition.CenterParent
            ' Preselects PDF, so both the dialog filter and the exporter default to PDF.
            Me.optFileTypePDF.Checked = True

        Catch ex As Exception

        Finally
            ' Runs whether or not the setup above threw.
            UpdateUI()
        End Try

    End Sub
    Property DefaultExportFileName() As String
        Get
            Return mstrDefaultExportFileName
        End Get
        Set(ByVal Value As String)
            mstrDefaultExportFileName = Value
        End Set
    End Property
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' Clears Modified before the base class handles closing, on every close path including the
        ' one after a successful export.
        Modified = False
        MyBase.OnClosing(e)
    End Sub
#End Region


#Region "File Export Code"
    ''' <summary>
    ''' The document every exporter writes out; it must be set through ReportDocument before the
    ''' save link is used.
    ''' </summary>
    Private mobjReportDoc As GrapeCity.ActiveReports.Document.SectionDocument

    Property ReportDocument() As GrapeCity.ActiveReports.Document.SectionDocument
        Get
            Return mobjReportDoc
        End Get
        Set(ByVal Value As GrapeCity.ActiveReports.Document.SectionDocument)
            mobjReportDoc = Value
        End Set
    End Property

    Private Enum enum_FileType
        eFileType_HTM
        eFileType_PDF
        eFileType_RTF
        eFileType_TIF
        eFileType_TXT
        eFileType_XLS
    End Enum

    ''' <summary>
    ''' Buttons are tested in a fixed order, so the first checked one wins, and with none checked
    ''' the result is PDF. Callers convert the Integer back with CType.
    ''' </summary>
    Private Function GetSelectedFileType() As Integer
        'Return the selected file type
        Dim eReturnVal As enum_FileType
        If optFileTypeHTM.Checked Then
            eReturnVal = enum_FileType.eFileType_HTM
        ElseIf optFileTypePDF.Checked Then
            eReturnVal = enum_FileType.eFileType_PDF
        ElseIf optFileTypeRTF.Checked Then
            eReturnVal = enum_FileType.eFileType_RTF
        ElseIf optFileTypeTIF.Checked Then
            eReturnVal = enum_FileType.eFileType_TIF
        ElseIf optFileTypeTXT.Checked Then
            eReturnVal = enum_FileType.eFileType_TXT
        ElseIf optFileTypeXLS.Checked Then
            eReturnVal = enum_FileType.eFileType_XLS
        Else
            'Default is PDF
            eReturnVal = enum_FileType.eFileType_PDF
        End If
        Return eReturnVal
    End Function
    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns "" when the dialog is cancelled, which lnkSaveToDisk_LinkClicked treats as a cancel.
    ''' </summary>
    Private Function GetFileName() As String
        'Get a file name from the user.
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.Title = "Export Report Document"
        ' With AddExtension set, a name typed without an extension gets DefaultExt appended, for
        ' example "summary" with PDF selected becomes "summary.pdf".
        dlgSaveFile.AddExtension = True
        'based on the selected file type set up the extension
        Select Case CType(GetSelectedFileType(), enum_FileType)
            Case enum_FileType.eFileType_HTM
                dlgSaveFile.DefaultExt = "htm"
                dlgSaveFile.Filter = "HTML Files (*.htm;*.html)|*.htm;*.html"
            Case enum_FileType.eFileType_PDF
                dlgSaveFile.DefaultExt = "pdf"
                dlgSaveFile.Filter = "PDF Files (*.pdf)|*.pdf"
            Case enum_FileType.eFileType_RTF
                dlgSaveFile.DefaultExt = "rtf"
                dlgSaveFile.Filter = "Rich Text Files (*.rtf)|*.rtf"
            Case enum_FileType.eFileType_TIF
                dlgSaveFile.DefaultExt = "tif"
                dlgSaveFile.Filter = "Tiff Image Files (*.tif)|*.tif"
            Case enum_FileType.eFileType_TXT
                dlgSaveFile.DefaultExt = "txt"
                dlgSaveFile.Filter = "Text Files (*.txt)|*.txt"
            Case enum_FileType.eFileType_XLS
                dlgSaveFile.DefaultExt = "xls"
                dlgSaveFile.Filter = "Microsoft Excel Files (*.xls)|*.xls"
        End Select

        ' The default name is only prefilled, and the user may still change it.
        If mstrDefaultExportFileName <> "" Then dlgSaveFile.FileName = mstrDefaultExportFileName

        If dlgSaveFile.ShowDialog = DialogResult.OK Then
            Return dlgSaveFile.FileName
        Else
            Return ""
        End If
    End Function

    Private Sub lnkSaveToDisk_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSaveToDisk.LinkClicked
        Dim eSelFileType As enum_FileType
        Dim strFilePath As String
        Try
            strFilePath = GetFileName()
            ' strFilePath holds the full path chosen in the file dialog. An empty string means the user
            ' cancelled, so nothing is written.
            If strFilePath = "" Then Exit Sub
            If IO.File.Exists(strFilePath) Then
                ' Answering No returns before anything is written or the cursor changes.
                If (MessageBox.Show(Me, "Overwrite Existing File?", "Overwrite File", MessageBoxButtons.YesNo) = DialogResult.No) Then Exit Sub
            End If

            ' Finally restores the default cursor, including when an export throws.
            Cursor.Current = Cursors.WaitCursor
            ' The selection is read again here rather than passed from GetFileName, but the modal
            ' dialog keeps it from changing in between.
            eSelFileType = CType(GetSelectedFileType(), enum_FileType)
            Select Case eSelFileType
                Case enum_FileType.eFileType_HTM
                    Dim RV As New HtmlExport
                    RV.Export(mobjReportDoc, strFilePath)
                Case enum_FileType.eFileType_PDF
                    Dim RV As New PdfExport
                    RV.Export(mobjReportDoc, strFilePath)
                Case enum_FileType.eFileType_RTF
                    Dim RV As New RtfExport
                    RV.Export(mobjReportDoc, strFilePath)
                Case enum_FileType.eFileType_TIF
                    Dim RV As New TiffExport
                    RV.Export(mobjReportDoc, strFilePath)
                Case enum_FileType.eFileType_TXT
                    Dim RV As New TextExport
                    RV.Export(mobjReportDoc, strFilePath)
                Case enum_FileType.eFileType_XLS
                    Dim RV As New XlsExport
                    RV.Export(mobjReportDoc, strFilePath)
            End Select
            ' Reached only if the exporter returned without throwing, so a failed export leaves
            ' the form open.
            Me.Close()
        Catch IOEx As System.IO.IOException
            MessageBox.Show(Me, IOEx.ToString)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region
End Class
