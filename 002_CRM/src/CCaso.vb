''' <summary>
''' Plain assembly-internal data record holding a Short ID and four strings, with no logic.
''' </summary>
Friend Class CCaso
    Public ID As Short
    Public Caso As String
    Public Nombre As String
    Public Apellidos As String
    Public Descripcion As String
End Class
