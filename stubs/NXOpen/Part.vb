' Stand-in for NX's NXOpen API, not part of the product. A part file here is a text file, one
' entry a line: "sheet NAME" is a drawing sheet, "component FILE" a component part in a file
' relative to the part's folder, which loads with it. Blank lines are skipped.
Imports System.IO

Public Class NXObject

    Public Property Name As String

End Class

Public Class BasePart
    Inherits NXObject

    Public Enum CloseModified
        CloseModified
    End Enum

    Public Property FullPath As String

End Class

Public Class Part
    Inherits BasePart

    Public ReadOnly Property DrawingSheets As New Drawings.DrawingSheetCollection
    Public ReadOnly Property DraftingViews As New Drawings.DraftingViewCollection
    Public ReadOnly Property PlotManager As New PlotManager(Me)

End Class

Public Class PartLoadStatus

    Friend Const FileNotFound As Integer = 1
    Friend ReadOnly Codes As New List(Of Integer)

    Public ReadOnly Property NumberUnloadedParts As Integer
        Get
            Return Codes.Count
        End Get
    End Property

    Public Function GetStatus(ByVal index As Integer) As Integer
        Return Codes(index)
    End Function

    ''' <summary>Releases the status: its codes are gone after this.</summary>
    Public Sub Dispose()
        Codes.Clear()
    End Sub

End Class

Public Class PartCollection

    Private ReadOnly loaded As New List(Of Part)

    Public Property Display As Part
    Public Property Work As Part

    Friend ReadOnly Property Count As Integer
        Get
            Return loaded.Count
        End Get
    End Property

    ''' <summary>
    ''' Loads the part and its components and makes it the display and work part. A component
    ''' whose file is missing stays unloaded and is counted in loadStatus; a file with a line of
    ''' another kind is not a part and throws.
    ''' </summary>
    Public Function OpenBaseDisplay(ByVal fileName As String, ByRef loadStatus As PartLoadStatus) As BasePart
        loadStatus = New PartLoadStatus
        Display = Load(fileName, loadStatus)
        Work = Display
        Return Display
    End Function

    Private Function Load(ByVal fileName As String, ByVal loadStatus As PartLoadStatus) As Part
        Dim thePart As New Part With {.FullPath = fileName}
        Dim components As New List(Of String)
        For Each line In File.ReadAllLines(fileName)
            Dim words = line.Trim.Split(New Char() {" "c}, 2)
            If words(0) = "" Then Continue For
            If words.Length = 2 AndAlso words(0) = "sheet" Then
                thePart.DrawingSheets.Add(New Drawings.DrawingSheet With {.Name = words(1).Trim})
            ElseIf words.Length = 2 AndAlso words(0) = "component" Then
                components.Add(Path.Combine(Path.GetDirectoryName(fileName), words(1).Trim))
            Else
                Throw New InvalidDataException(fileName & " is not a part file: " & line)
            End If
        Next
        loaded.Add(thePart)
        For Each component In components
            If File.Exists(component) Then
                Load(component, loadStatus)
            Else
                loadStatus.Codes.Add(PartLoadStatus.FileNotFound)
            End If
        Next
        Return thePart
    End Function

    Public Sub CloseAll(ByVal close As BasePart.CloseModified, ByVal responses As Object)
        loaded.Clear()
        Display = Nothing
        Work = Nothing
    End Sub

End Class

Namespace Drawings

    Public Class DrawingSheet
        Inherits NXObject

        Public Sub Open()
        End Sub

    End Class

    Public Class DrawingSheetCollection
        Inherits List(Of DrawingSheet)
    End Class

    Public Class DraftingViewCollection

        Public Enum ViewUpdateOption
            All
        End Enum

        Public Sub UpdateViews(ByVal updateOption As ViewUpdateOption, ByVal sheet As DrawingSheet)
        End Sub

    End Class

End Namespace
