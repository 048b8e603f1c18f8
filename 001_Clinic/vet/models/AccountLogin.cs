namespace clinic.models
{
    /// <summary>
    /// The staff member who is signed in: employee.employee_id, set by the program that opens
    /// the screens.
    /// </summary>
    class AccountLogin
    {
        public static string AccountID = "";
    }
}
