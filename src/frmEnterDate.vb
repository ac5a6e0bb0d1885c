Public Class frmEnterDate

    ''' <summary>The chosen day, at midnight.</summary>
    Public ReadOnly Property Result As DateTime
        Get
            Return dtpDate.Value.Date
        End Get
    End Property

    ''' <summary>Shows the dialog with the date picker preset to the given date.</summary>
    Public Overloads Function ShowDialog(preset As DateTime) As DialogResult
        dtpDate.Value = preset
        Return ShowDialog()
    End Function

End Class
