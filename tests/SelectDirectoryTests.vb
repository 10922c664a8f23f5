Imports System.IO

Public Class SelectDirectoryTests

    ''' <summary>
    ''' A new random folder under the temp path for each test, holding an empty sub folder; TearDown
    ''' deletes it along with every part and PDF written into it.
    ''' </summary>
    Private folder As String

    <SetUp>
    Public Sub CreateFolder()
        folder = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
    End Sub

    <TearDown>
    Public Sub DeleteFolder()
        Directory.Delete(folder, True)
    End Sub

    <Test>
    Public Sub PrintsEverySheetOfEveryPartBesideIt()
        ' The stub skips the blank line, so bracket.prt has sheets SH1 and SH2; each sheet becomes
        ' PART-SHEET.pdf beside its part, in the sub folder too.
        WritePart("bracket.prt", "sheet SH1", "", "sheet SH2")
        WritePart("sub/plate.prt", "sheet A", "sheet B")
        Dim log = SelectDirectory(True, 2.5D)
        For Each pdf In {"bracket-SH1", "bracket-SH2", "sub/plate-A", "sub/plate-B"}
            Dim text = File.ReadAllText(Path.Combine(folder, pdf & ".pdf"))
            ' For sub/plate-A the split gives A, so the text must hold (Sheet: A); scale 2.5 is
            ' printed with the invariant culture as 2.5.
            Assert.That(text, Does.StartWith("%PDF").And.Contain("(Sheet: " & pdf.Split("-"c)(1) & ")").And.Contain("(Scale: 2.5)"))
        Next
        Assert.That(log, Has.Member("  Processing Sheet: SH2"))
        Assert.That(log, Has.Some.EndsWith("plate-B.pdf created"))
    End Sub

    <Test>
    Public Sub CancellingLeavesTheLogEmpty()
        WritePart("bracket.prt", "sheet SH1")
        Assert.That(SelectDirectory(False), [Is].Empty)
        Assert.That(Directory.GetFiles(folder, "*.pdf"), [Is].Empty)
    End Sub

    <Test>
    Public Sub MissingComponentLogsTheErrorAndClosesTheParts()
        WritePart("sub/wheel.prt", "sheet W")
        ' sub/wheel.prt loads as a component, but axle.prt is missing, giving load status code 1
        ' with the message File not found. cart is not printed, wheel is still printed as a part
        ' of its own, and no part stays loaded afterwards.
        WritePart("cart.prt", "component sub/wheel.prt", "component axle.prt", "sheet SH1")
        Dim log = SelectDirectory(True)
        Dim cart = Path.Combine(folder, "cart.prt")
        Assert.That(log, Has.Member("Error 1 occured while processing Part " & cart).And.Member("File not found"))
        Assert.That(log, Has.Member("Failed to open " & cart))
        Assert.That(File.Exists(Path.Combine(folder, "cart-SH1.pdf")), [Is].False)
        Assert.That(File.Exists(Path.Combine(folder, "sub/wheel-W.pdf")), [Is].True)
        Assert.That(NXOpen.UF.UFSession.GetUFSession.Part.AskNumParts, [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub UnwritablePdfIsLoggedAndTheNextSheetPrints()
        WritePart("bracket.prt", "sheet SH1", "sheet SH2")
        ' A folder at the PDF's path makes the write in Commit throw for SH1 only.
        Directory.CreateDirectory(Path.Combine(folder, "bracket-SH1.pdf"))
        Dim log = SelectDirectory(True)
        Assert.That(log, Has.Member("  No PDF created from SH1"))
        Assert.That(File.Exists(Path.Combine(folder, "bracket-SH2.pdf")), [Is].True)
    End Sub

    <Test>
    Public Sub FileThatIsNotAPartIsLoggedAndTheRunGoesOn()
        ' revision B is not a known line kind, so loading notes.prt throws. cart.prt fails too
        ' because it loads notes.prt as a component, which leaves plate-A.pdf as the only PDF.
        WritePart("notes.prt", "sheet SH1", "revision B")
        WritePart("cart.prt", "sheet C", "component notes.prt")
        WritePart("sub/plate.prt", "sheet A")
        Dim log = SelectDirectory(True)
        Assert.That(log, Has.Member("cannot open " & Path.Combine(folder, "notes.prt")).And.Member("cannot open " & Path.Combine(folder, "cart.prt")))
        Assert.That(Directory.GetFiles(folder, "*.pdf", SearchOption.AllDirectories), [Is].EqualTo({Path.Combine(folder, "sub", "plate-A.pdf")}))
        Assert.That(NXOpen.UF.UFSession.GetUFSession.Part.AskNumParts, [Is].EqualTo(0))
    End Sub

    Private Sub WritePart(ByVal name As String, ByVal ParamArray lines As String())
        File.WriteAllLines(Path.Combine(folder, name), lines)
    End Sub

    ''' <summary>Presses Select Directory, then accepts or cancels the folder dialog on the test folder.</summary>
    Private Function SelectDirectory(ByVal accept As Boolean, Optional ByVal scale As Decimal = 1D) As List(Of String)
        Using form = FormTests.OpenForm()
            form.num_scale.Value = scale
            form.dlg_dir.SelectedPath = folder
            ' Any new form matches since T is Form; the main window was open before the click and
            ' is skipped.
            FormTests.WhenShown(AddressOf form.btn_start.PerformClick,
                Sub(dialog As Form)
                    If accept Then dialog.AcceptButton.PerformClick() Else dialog.CancelButton.PerformClick()
                End Sub)
            ' The log is read once the click returns, before Using disposes the form.
            Return form.lst_log.Items.Cast(Of String).ToList
        End Using
    End Function

End Class
