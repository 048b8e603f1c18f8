/*
 * Data class for a doctor: text fields and a navigation collection of appointments; Age is kept as
 * text, not a number.
 */
namespace Clinic.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class Doctor
    {
        public Doctor()
        {
            // The collection starts empty, so appointments can be added to a new Doctor without a
            // null check.
            this.Appointments = new HashSet<Appointment>();
        }
    
        public int Id { get; set; }
        public string Name { get; set; }
        public string Age { get; set; }
        public string Phone { get; set; }
        public string Address { get; set; }
        public string Specialty { get; set; }
        public string Info { get; set; }
        public string Pic { get; set; }
    
        public virtual ICollection<Appointment> Appointments { get; set; }
    }
}
