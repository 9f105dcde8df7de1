''' <summary>
''' Adds no members of its own; everything comes from the inherited ucUserControl.
''' </summary>
Public Class ucSpellcheckSettings
    Inherits qualafen.data.components.ucUserControl

End Class
