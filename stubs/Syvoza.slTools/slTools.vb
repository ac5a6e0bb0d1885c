' Stand-in for the maker's shared library Syvoza.slTools, which cannot be had: only the members
' that the program calls, written from its callers.

Public Class cTools

    ''' <summary>
    ''' Base URL of the maker's info server, which cannot be had here: it is read from the
    ''' environment variable SYVOZA_INFO_URL, which points at this machine.
    ''' </summary>
    Public Shared Function SyvozaInfoURL() As String
        Return Environment.GetEnvironmentVariable("SYVOZA_INFO_URL")
    End Function

    ''' <summary>True when the text is a whole number.</summary>
    Public Shared Function IsInteger(text As String) As Boolean
        Return Integer.TryParse(text, Nothing)
    End Function
End Class

Public Enum SyvozaMessageBoxButtons
    OK = MessageBoxButtons.OK
End Enum

Public Class SyvozaMessage

    Public Shared Function Show(text As String, caption As String) As DialogResult
        Return MessageBox.Show(text, caption)
    End Function

    ''' <summary>A message followed by its detail, such as an exception's text.</summary>
    Public Shared Function Show(text As String, detail As String, caption As String) As DialogResult
        Return MessageBox.Show(text & vbCrLf & detail, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Function

    Public Shared Function Show(text As String, caption As String, buttons As SyvozaMessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, CType(buttons, MessageBoxButtons), icon)
    End Function
End Class
