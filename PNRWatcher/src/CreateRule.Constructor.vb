Imports System.Xml

Partial Public Class CreateRule
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each form instance gets its own empty XmlDocument, so nothing is shared between open
    ''' dialogs.
    ''' </summary>
    Dim xmlDoc As New XmlDocument
    ''' <summary>
    ''' Friend, so code outside the form can change the mode before showing it. A new instance
    ''' always starts in "Create".
    ''' </summary>
    Friend screenMode As String = "Create"

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    ''' <summary>
    ''' InitializeComponent must run before anything touches the controls. Every WithEvents control
    ''' field is Nothing until it creates and assigns them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Called with disposing True from Dispose() and False from the finalizer. The contained
    ''' components are released only in the first case, while the base class cleanup always runs.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components stays Nothing when no designer-added component needed a container, so
            ' this check avoids a null reference.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
