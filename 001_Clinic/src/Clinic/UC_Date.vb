' Gives the Clinic namespace its own copy of ERP.Tools.UC_Date, unchanged.
Namespace Clinic
Public Class UC_Date : Inherits ERP.Tools.UC_Date
End Class
End Namespace
