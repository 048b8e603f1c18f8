' Gives the Clinic namespace its own copy of ERP.Tools.UC_Grid, unchanged.
Namespace Clinic
Public Class UC_Grid
    Inherits ERP.Tools.UC_Grid

End Class
End Namespace
