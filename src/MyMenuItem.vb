''' <summary>
''' MenuItem with the full path of the target file stored in a property
''' </summary>
''' <remarks>An extension of MenuItem. Also sets the Text property.</remarks>
Public Class MyMenuItem
    Inherits MenuItem

    Private m_FullPath As String
    ''' <summary>
    ''' Sets/gets the full path of a file. Sets the menu item text to the filename without the extension.
    ''' </summary>
    ''' <value>String containing a path to a file</value>
    ''' <returns>The full path of a file the menu item is associated with.</returns>
    Public Property FullPath() As String
        Get
            Return m_FullPath
        End Get
        Set(ByVal Value As String)
            ' Stored before Text is derived, so the path is kept even if deriving the caption
            ' throws.
            m_FullPath = Value
            ' For "C:\Docs\Guide.txt" the caption becomes "Guide"; only the last extension is
            ' dropped, so "a.tar.gz" shows "a.tar".
            Me.Text = IO.Path.GetFileNameWithoutExtension(Value)
        End Set
    End Property
End Class
