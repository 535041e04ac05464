' Stand-in for the maker's library dllLihe_cj: its controls, here plain subclasses of the
' Windows Forms controls.
Public Class cjTextBox
    Inherits TextBox
End Class

Public Class cjButton
    Inherits Button
End Class

Public Class cjLabel
    Inherits Label
End Class

Public Class cjComboBox
    Inherits ComboBox
End Class

Public Class cjEditBox
    Inherits RichTextBox
End Class

Public Class cjPanel
    Inherits Panel
End Class

Public Class cjRadioButton
    Inherits RadioButton
End Class

Public Class cjCheckBox
    Inherits CheckBox
End Class
