''' <summary>
''' The engine's list of materials, indexed by position and bound as the DataSource of the
''' materials grid.
''' </summary>
Public Class CMaterial_Collection
    Inherits System.ComponentModel.BindingList(Of CMaterial)
End Class
