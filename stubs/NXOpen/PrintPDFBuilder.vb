' Stand-in for NX's NXOpen API, not part of the product: prints the sheets given to it to a
' one-page PDF whose text names the part, each sheet and the scale.
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Class PlotManager

    Private ReadOnly thePart As Part

    Friend Sub New(ByVal thePart As Part)
        Me.thePart = thePart
    End Sub

    Public Function CreatePrintPdfbuilder() As PrintPDFBuilder
        Return New PrintPDFBuilder(thePart)
    End Function

End Class

Public Class SourceBuilder

    Friend Sheets As NXObject() = {}

    Public Sub SetSheets(ByVal sheets As NXObject())
        Me.Sheets = sheets
    End Sub

End Class

Public Class PrintPDFBuilder

    Public Enum ActionOption
        ImmediatelyAndPrintCommand
    End Enum

    Public Enum Color
        BlackOnWhite
    End Enum

    Public Enum Width
        Narrow
    End Enum

    Public Enum SizeOption
        Document
    End Enum

    Public Enum UnitsOption
        English
    End Enum

    Private ReadOnly thePart As Part

    Public Property Scale As Double
    Public Property Action As ActionOption
    Public Property Colors As Color
    Public Property Widths As Width
    Public Property Size As SizeOption
    Public Property Units As UnitsOption
    Public Property RasterImages As Boolean
    Public Property ImageResolution As Integer
    Public Property Watermark As String
    Public Property Filename As String
    Public ReadOnly Property SourceBuilder As New SourceBuilder

    Friend Sub New(ByVal thePart As Part)
        Me.thePart = thePart
    End Sub

    ''' <summary>Writes the PDF to Filename; a Filename that cannot be written throws.</summary>
    Public Function Commit() As NXObject
        ' Only the part path, sheet names and scale reach the one-page file; the other properties
        ' are stored and ignored, unlike NX, which prints the sheets' drawings using the colour,
        ' width, size and other settings.
        Dim lines As New List(Of String) From {"Part: " & thePart.FullPath}
        For Each sheet In SourceBuilder.Sheets
            lines.Add("Sheet: " & sheet.Name)
        Next
        lines.Add("Scale: " & Scale.ToString(CultureInfo.InvariantCulture))
        File.WriteAllBytes(Filename, Pdf(lines))
        Return Nothing
    End Function

    Public Sub Destroy()
        ' Only empties the sheet list, leaving the builder usable, unlike NX, whose Destroy frees
        ' the builder.
        SourceBuilder.SetSheets({})
    End Sub

    Private Shared Function Pdf(ByVal lines As List(Of String)) As Byte()
        Dim text As New StringBuilder("BT /F1 12 Tf 72 740 Td 16 TL")
        For Each line In lines
            text.Append(" (" & line.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
        Next
        text.Append(" ET")
        Dim objects = {"<< /Type /Catalog /Pages 2 0 R >>",
                       "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
                       "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 612 792] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
                       "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>",
                       "<< /Length " & text.Length & " >>" & vbLf & "stream" & vbLf & text.ToString & vbLf & "endstream"}
        Dim document As New StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i = 0 To objects.Length - 1
            offsets.Add(document.Length)
            document.Append((i + 1) & " 0 obj" & vbLf & objects(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = document.Length
        document.Append("xref" & vbLf & "0 " & (objects.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each offset In offsets
            document.Append(offset.ToString("D10") & " 00000 n " & vbLf)
        Next
        document.Append("trailer << /Size " & (objects.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return Encoding.GetEncoding(28591).GetBytes(document.ToString)
    End Function

End Class
