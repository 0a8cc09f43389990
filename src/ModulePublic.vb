''' <summary>
''' Keeps program-wide state in module-level fields that any code can read or overwrite, and reads
''' the database connection string from application settings on each call. MyListItem pairs a
''' display string with an integer so both travel together as one object.
''' </summary>
Module ModulePublic
    Public g_userName As String
    Public g_strNoteGroup As String

    Public Function GetConnectionString() As String
        Return My.Settings.ConnectionString
    End Function

    Public g_bIsLastDB As Boolean

    Public g_nodeSeq As Integer
    Public Structure _sSaveNote
        Public noteSeq As Integer
        Public noteGroupNum As Integer
        Public noteGroup As String
        Public notePath As String
        Public noteFile() As Byte
        Public noteFileExt As String
        Public nodeIndex As Integer
    End Structure

    ''' <summary>
    ''' Created with New on a structure, so every field starts at its default: zero for integers and
    ''' Nothing for the strings and byte array.
    ''' </summary>
    Public g_SaveNote As New _sSaveNote
    Public g_tnBeforeMove As TreeNode
End Module

Public Class MyListItem

    Private Text As String
    Private Tag As Integer

    Public Sub New(ByVal itemText As String, ByVal itemTag As Integer)
        Text = itemText
        Tag = itemTag
    End Sub

    Public Property Description As String
        Get
            Return Text
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return Tag
        End Get
        Set(ByVal Value As Integer)
            Tag = Value
        End Set
    End Property

End Class
