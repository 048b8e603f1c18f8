/*
 * Data class for a user account: login fields, email, a Path string, and a collection of Uinbox
 * items that starts empty.
 */
namespace Clinic.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class User
    {
        public User()
        {
            this.Uinboxes = new HashSet<Uinbox>();
        }
    
        public int Id { get; set; }
        public string Username { get; set; }
        public string Password { get; set; }
        public string Email { get; set; }
        public string Path { get; set; }
    
        public virtual ICollection<Uinbox> Uinboxes { get; set; }
    }
}
