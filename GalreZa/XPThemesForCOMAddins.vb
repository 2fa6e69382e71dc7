''' <summary>
''' A COM add-in does not own the process, so nothing has turned visual styles on for its forms.
''' </summary>
Module XPThemesForCOMAddins

    ''' <summary>
    ''' Turns visual styles on for the forms made within the scope, through WinForms itself
    ''' (Application.EnableVisualStyles); no Windows API is called. Styles, once on, stay on for
    ''' the process, so Dispose has nothing to undo.
    ''' </summary>
    Public Class EnableThemingInScope
        Implements IDisposable

        Public Sub New(ByVal enable As Boolean)
            If enable AndAlso Not visualStylesEnabled Then
                Application.EnableVisualStyles()
                visualStylesEnabled = True
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Module
