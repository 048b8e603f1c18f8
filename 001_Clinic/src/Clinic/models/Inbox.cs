/*
 * Data class for one message: sender, email, text, and its date kept as a string.
 */
namespace Clinic.Models
{
    using System;
    
    public partial class Inbox
    {
        public int Id { get; set; }
        public string Name { get; set; }
        public string Email { get; set; }
        public string Message { get; set; }
        public string date { get; set; }
    }
}
