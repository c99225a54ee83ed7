Public Class DatosPlantillasAccionForm
    Inherits Form
End Class
