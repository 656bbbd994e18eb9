''' <summary>
''' GetMaxControlWidth throws on an empty list or a Nothing entry. It measures a run of 'T's in a
''' new TextBox's default font, not the target control's font.
''' </summary>
Public Class Utils

    ''' <summary>
    ''' Function to check the supplied string array for the longest entry and return a control width
    ''' that will hopefully be big enough to show the string.  The array should be intended for lookups.
    ''' </summary>
    ''' <returns>Width in pixels of a TextBox that is big enough to show the largest input string.</returns>
    Public Shared Function GetMaxControlWidth(ByVal str As List(Of String)) As Int16
        ' get the longest string value
        Dim longest As Int16 = str.Max(Function(x) x.Length)
        ' set up a string of 'T's that is that long
        Dim compareText As New String("T", longest)
        ' set up a text box with the desired font
        Dim compControl As New System.Windows.Forms.TextBox
        ' return the width of the control with the specified text
        Return System.Windows.Forms.TextRenderer.MeasureText(compareText, compControl.Font).Width
    End Function

End Class
