Namespace Pelravia.WebLibrary
    ''' <summary>
    ''' ResetControls tests only for Text, so any other value, Enabled included, takes the enabling
    ''' branch.
    ''' </summary>
    Public Enum eControlState
        Text
        Enabled
    End Enum

    Public Module PageHelper
        ' Text empties the given text boxes; Enabled enables the given controls.
        Public Sub ResetControls(ByVal state As eControlState, ByVal ParamArray controls() As WebControl)
            For Each control As WebControl In controls
                If state = eControlState.Text Then
                    ' With Text, every control passed must be a TextBox; any other WebControl
                    ' fails this cast with an InvalidCastException.
                    CType(control, TextBox).Text = String.Empty
                Else
                    control.Enabled = True
                End If
            Next
        End Sub
    End Module
End Namespace
