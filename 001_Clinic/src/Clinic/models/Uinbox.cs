/*
 * Entity for a message sent to a user, with its date stored as text.
 */
namespace Clinic.Models
{
    using System;
    
    public partial class Uinbox
    {
        public int Id { get; set; }
        public string uMessage { get; set; }
        public Nullable<int> Userid { get; set; }
        public string date { get; set; }
    
        public virtual User User { get; set; }
    }
}
