/*
 * Accepts an email only when MailAddress parses it and its Address equals the input exactly; any
 * exception gives false.
 */
using System.Net.Mail;

namespace clinic.models
{
    class toolhelper
    {
        public static bool IsValidEmail(string email)
        {
            try {
            var addr = new System.Net.Mail.MailAddress(email);
                return addr.Address == email;
            }
            catch {
                return false;
            }
        }
    }
}
