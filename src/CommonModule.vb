''' <summary>
''' Declares a module with no members, so it holds no shared state.
''' </summary>
Module CommonModule
End Module
