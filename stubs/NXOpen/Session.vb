' Stand-in for NX's NXOpen API, not part of the product: the session of a run, with only the
' members that src/ calls. It holds no model, so there is nothing to update or undo.
Public Class Session

    Public Enum LibraryUnloadOption
        Immediately
    End Enum

    Public Enum MarkVisibility
        Invisible
    End Enum

    Public Structure UndoMarkId
        Friend Id As Integer
    End Structure

    Private Shared ReadOnly theSession As New Session
    Private marks As Integer

    Public ReadOnly Property Parts As New PartCollection
    Public ReadOnly Property UpdateManager As New Update

    Public Shared Function GetSession() As Session
        Return theSession
    End Function

    Public Function SetUndoMark(ByVal visibility As MarkVisibility, ByVal name As String) As UndoMarkId
        marks += 1
        Return New UndoMarkId With {.Id = marks}
    End Function

End Class

Public Class Update

    ''' <summary>Gives the number of update errors: with no model there are none.</summary>
    Public Function DoUpdate(ByVal mark As Session.UndoMarkId) As Integer
        Return 0
    End Function

End Class

Public Class UI

    Private Shared ReadOnly theUI As New UI

    Public Shared Function GetUI() As UI
        Return theUI
    End Function

End Class

Namespace UF

    Public Class UFSession

        Private Shared ReadOnly theUFSession As New UFSession

        Public ReadOnly Property Part As New UFPart
        Public ReadOnly Property UF As New UFUf

        Public Shared Function GetUFSession() As UFSession
            Return theUFSession
        End Function

    End Class

    Public Class UFPart

        ''' <summary>Counts the parts loaded in the session, components too.</summary>
        Public Function AskNumParts() As Integer
            Return Session.GetSession.Parts.Count
        End Function

    End Class

    Public Class UFUf

        ''' <summary>Gives the message for a part load status code.</summary>
        Public Sub GetFailMessage(ByVal code As Integer, ByRef message As String)
            If code = PartLoadStatus.FileNotFound Then
                message = "File not found"
            Else
                message = "Unknown error " & code
            End If
        End Sub

    End Class

End Namespace
