Option Strict Off
Option Explicit On

''' <summary>
''' System folders that Environment.SpecialFolder names differently or not at all.
''' </summary>
Public Class SpecialFolders

    Public Enum SpecialFolderEx
        CommonDocuments
    End Enum

    ''' <summary>
    ''' The folder's path; empty where the system has no such folder.
    ''' </summary>
    Public Shared Function GetFolderPath(ByVal eFolder As SpecialFolderEx) As String
        Select Case eFolder
            Case SpecialFolderEx.CommonDocuments
                Return Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments)
        End Select
        Return ""
    End Function

End Class
