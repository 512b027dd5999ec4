''' <summary>
''' Defines the handler signature: a sender object and TabPageChangeEventArgs.
''' </summary>
Public Delegate Sub SelectedTabPageChangeEventHandler(ByVal sender As Object, ByVal e As TabPageChangeEventArgs)
