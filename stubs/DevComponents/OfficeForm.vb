' Stand-in for the DevComponents DotNetBar suite, which can't be had: OfficeForm, the base of the
' program's four windows. A plain Form; EnableGlass is storage.
Namespace DevComponents.DotNetBar

    Public Class OfficeForm
        Inherits Form

        Public Property EnableGlass As Boolean
    End Class

End Namespace
