''' <summary>
''' Interfaccia tenuta da ShareForms.comShowDialog.
''' </summary>
Public Interface ComShowDialog
End Interface
