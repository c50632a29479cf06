' Stand-in for the outside control library ControlTextBoxString: the designers only set
' TextBox members on clase_TextBoxString, so it is a plain TextBox.
Namespace ControlTextBoxString

    Public Class clase_TextBoxString
        Inherits TextBox
    End Class

End Namespace
