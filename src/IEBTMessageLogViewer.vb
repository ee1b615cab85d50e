''' <summary>
''' View contract a presenter drives to bind data, set cursors and close.
''' </summary>
Public Interface IEBTMessageLogViewer

    Sub BindData()
    Sub SetCursor(ByVal theCursor As Cursor)
    Sub PrepareToClose()
    Sub BindEBTMessageTypes(ByVal filterList As Boolean)

End Interface
