''' <summary>
''' Port dialogs that frmConfig opens to add or edit a port; the values are set after show.
''' </summary>
Public Interface interFormPort
    Property boolEdit() As Boolean
    Property intID() As Integer
    Property strEOM() As String
    Property strInitCommand() As String
    Property strName() As String
    Property strDescription() As String
    Property strSettings() As String
    Sub show()
End Interface
