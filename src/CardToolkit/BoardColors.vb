Namespace CardToolkit

End Namespace
