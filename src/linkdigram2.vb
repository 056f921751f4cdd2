''' <summary>
''' Adds no behaviour of its own; InitializeComponent lays out every box and connector.
''' </summary>
Public Class linkdigram2

End Class
