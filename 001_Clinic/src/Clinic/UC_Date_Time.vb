' Gives the Clinic namespace its own copy of ERP.Tools.UC_Date_Time, unchanged.
Namespace Clinic
Public Class UC_Date_Time : Inherits ERP.Tools.UC_Date_Time
End Class
End Namespace
