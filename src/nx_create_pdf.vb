Imports System.Runtime.InteropServices
Imports NXOpen
Imports NXOpen.UF
Imports NXOpen.Drawings
Imports System
Imports System.Windows.Forms
Imports System.IO


Public Class nx_create_pdf

    Public sess As Session
    Dim ufs As UFSession
    Dim theUi As UI

    ''' <summary>
    ''' Set in the Load handler and used in FormClosed, so DoUpdate covers what changed while the
    ''' form was open.
    ''' </summary>
    Dim undomark As Session.UndoMarkId

    Public Shared Sub Main()

        ' Application.Run blocks until the form is closed, so Main returns only after FormClosed
        ' has run.
        Application.Run(New nx_create_pdf)

    End Sub

    Private Sub New()

        MyBase.New()

        sess = Session.GetSession
        ufs = UFSession.GetUFSession
        theUi = UI.GetUI

        InitializeComponent()

    End Sub

#Region " Standard Code "

    Private Sub baseform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        undomark = sess.SetUndoMark(Session.MarkVisibility.Invisible, Me.Name)

    End Sub

    Private Sub baseform_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Dim nErrs As Integer
        ' DoUpdate returns an error count, and a message appears only when it is above zero.
        nErrs = sess.UpdateManager.DoUpdate(undomark)
        If nErrs > 0 Then
            MessageBox.Show("Errors: " & nErrs)
        End If
    End Sub

#End Region


    Private Sub btn_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_start.Click

        lbl_welcome.Visible = False
        Try


            '-- Prompt to select folder containing .prt files
            '------------------------------------------------------------------------
            Dim dirToProcess As String
            Dim result As DialogResult

            result = dlg_dir.ShowDialog()
            ' Cancelling the dialog ends the click with the welcome label already hidden and
            ' nothing logged.
            If result <> Windows.Forms.DialogResult.OK Then Exit Sub

            dirToProcess = dlg_dir.SelectedPath
            lst_log.Items.Add("Directory to process: " & dirToProcess)
            lst_log.Items.Add(StrDup(80, "="))


            '-- Convert all sheets of the parts in the directory
            '   and its subdirectories to PDF
            '-------------------------------------------------------------------------
            Dim PartsToProcess As String() = _
                System.IO.Directory.GetFiles(dirToProcess, "*.prt", System.IO.SearchOption.AllDirectories)

            ' Any exception raised outside the inner handlers, for example while opening a sheet
            ' or updating its views, jumps to the outer Catch and ends the loop for all remaining
            ' files.
            For Each partFile In PartsToProcess
                Dim resp As Integer = open_part_file(partFile)
                ' open_part_file returns how many parts failed to load, or -1 when the file cannot be
                ' opened, so only 0 means the part and everything it references loaded.
                If resp > 0 Then
                    lst_log.Items.Add("Failed to open " + partFile)
                ElseIf resp = -1 Then
                    lst_log.Items.Add("cannot open " + partFile)
                ElseIf resp = 0 Then
                    process_each_drawing(sess.Parts.Display)
                End If
                ' This runs after failed loads as well, so each file starts with no parts open;
                ' CloseModified closes parts even when they have changes.
                Dim partCount = ufs.Part.AskNumParts
                If partCount > 0 Then
                    sess.Parts.CloseAll(BasePart.CloseModified.CloseModified, Nothing)
                    lst_log.Items.Add(StrDup(80, "-"))
                End If
                ' Scrolls so the newest log line stays visible.
                lst_log.TopIndex = lst_log.Items.Count - 1
            Next

        Catch ex As Exception
            ' Blank lines set off the full exception text in the log.
            lst_log.Items.Add("")
            lst_log.Items.Add(ex.ToString)
            lst_log.Items.Add("")
        End Try

    End Sub


    '****************************************
    '    open part file function
    '****************************************
    Function open_part_file(ByVal fileName As String) As Integer
        '-- Function will open specified file name and return as new workpart
        '------------------------------------------------------------------------

        Dim openStatus As PartLoadStatus = Nothing
        Dim status As Integer
        Dim errMsg As String = Nothing

        Try
            sess.Parts.OpenBaseDisplay(fileName, openStatus)
        Catch
            ' A file that is not a part, or cannot be read, gives -1 and the run goes on.
            open_part_file = -1
            Exit Function
        End Try
        ' The file itself opened if no exception was thrown, and NumberUnloadedParts counts only
        ' the parts it references that did not load.
        If openStatus.NumberUnloadedParts >= 1 Then

            lst_log.Items.Add("Processing Part File: " & fileName)

            For i As Integer = 0 To openStatus.NumberUnloadedParts - 1
                lst_log.Items.Add("Error " & openStatus.GetStatus(i).ToString & _
                                  " occured while processing Part " & fileName)
                status = openStatus.GetStatus(i)
                errMsg = ""
                ' Turns the numeric status into readable text for the log.
                ufs.UF.GetFailMessage(status, errMsg)
                lst_log.Items.Add(errMsg)
            Next

        End If

        ' For example, two referenced parts that do not load give 2, and the caller logs a failure
        ' and skips PDF output.
        open_part_file = openStatus.NumberUnloadedParts
        openStatus.Dispose()

    End Function


    '****************************************************************
    '  Process the DWG in the part file
    '      .
    '      .
    '      .
    '****************************************************************
    Sub process_each_drawing(ByVal thePart As NXOpen.Part)

        '----------------------------------------------------------
        '    PDF Printing
        '----------------------------------------------------------
        Dim drwSheetArray As Drawings.DrawingSheet() = thePart.DrawingSheets.ToArray

        ' A part with no sheets writes nothing to the log.
        If drwSheetArray.Length = 0 Then
            '   This part has no native drawing. Do nothing
        Else

            Dim theSheet As Drawings.DrawingSheet = Nothing
            For Each theSheet In drwSheetArray

                lst_log.Items.Add("  Processing Sheet: " & theSheet.Name)
                ' The sheet is opened and its views are updated through the work part before
                ' plotting, so the PDF shows the current views.
                theSheet.Open()
                sess.Parts.Work.DraftingViews.UpdateViews( _
                        DraftingViewCollection.ViewUpdateOption.All, theSheet)
                '--------------------------------------------------------------------------------
                Dim pdfBuilder1 As PrintPDFBuilder = Nothing

                Dim filePath As String

                Try
                    ' A new builder is made for each sheet and destroyed in Finally, whether or
                    ' not Commit succeeds.
                    pdfBuilder1 = thePart.PlotManager.CreatePrintPdfbuilder

                    pdfBuilder1.Scale = num_scale.Value
                    pdfBuilder1.Action = PrintPDFBuilder.ActionOption.ImmediatelyAndPrintCommand
                    pdfBuilder1.Colors = PrintPDFBuilder.Color.BlackOnWhite
                    pdfBuilder1.Widths = PrintPDFBuilder.Width.Narrow
                    pdfBuilder1.Size = PrintPDFBuilder.SizeOption.Document
                    pdfBuilder1.Units = PrintPDFBuilder.UnitsOption.English
                    pdfBuilder1.RasterImages = True
                    ' The combo box index is used directly as the resolution value, so the order
                    ' of the items in cmb_res decides the setting.
                    pdfBuilder1.ImageResolution = cmb_res.SelectedIndex
                    pdfBuilder1.Watermark = ""

                    ' A one-element array means each PDF holds exactly one sheet.
                    Dim sheets(0) As NXObject
                    sheets(0) = theSheet
                    pdfBuilder1.SourceBuilder.SetSheets(sheets)

                    ' For example, C:\parts\bracket.prt with sheet SHT1 gives
                    ' C:\parts\bracket-SHT1.pdf; the part name in the file name keeps sheets with
                    ' the same name from different parts apart.
                    filePath = Path.GetDirectoryName(thePart.FullPath) & "\" & _
                        Path.GetFileNameWithoutExtension(thePart.FullPath) & "-" & _
                        theSheet.Name & ".pdf"
                    pdfBuilder1.Filename = filePath

                    pdfBuilder1.Commit()

                    lst_log.Items.Add("  " & filePath & " created")

                Catch ex As Exception

                    ' The exception detail is dropped, only the sheet name is logged, and the loop
                    ' goes on to the next sheet.
                    lst_log.Items.Add("  " & "No PDF created from " & theSheet.Name)

                Finally

                    If pdfBuilder1 IsNot Nothing Then pdfBuilder1.Destroy()

                End Try

            Next

        End If

    End Sub


    Private Sub btn_clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear.Click

        lst_log.Items.Clear()

    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click

        ' Closing the form raises FormClosed, which runs the update against the undo mark.
        Me.Close()

    End Sub

    Private Sub btn_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_about.Click

        Dim about_box As New frm_about
        about_box.ShowDialog()

    End Sub
End Class
