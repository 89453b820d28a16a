' Stand-in for Outlook, a host program that can't be had here: only the folder picker that
' frmSettings' Browse calls. CreateObject("Outlook.Application") makes the Application class, and
' PickFolder is a plain prompt where the user types the folder path.
Namespace Outlook

    <ProgId("Outlook.Application")>
    Public Class Application
        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]
        End Function
    End Class

    Public Class [NameSpace]
        ''' <summary>The folder typed, or Nothing when the prompt is cancelled or left empty.</summary>
        Public Function PickFolder() As Folder
            Dim path As String = InputBox("Folder path:", "Select Folder")
            If path = "" Then Return Nothing
            Return New Folder With {.FolderPath = path}
        End Function
    End Class

    Public Class Folder
        Public Property FolderPath As String
    End Class

End Namespace
