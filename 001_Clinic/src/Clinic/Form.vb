' Gives the Clinic namespace its own form type, adding nothing to ERP.Tools.Form.
Imports System.Windows
Namespace Clinic
Public Class Form
    Inherits ERP.Tools.Form

End Class
End Namespace
