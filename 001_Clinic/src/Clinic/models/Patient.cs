/*
 * Data class for a patient: contact fields, Age as text, and two navigation collections for
 * appointments and medical histories.
 */
namespace Clinic.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class Patient
    {
        public Patient()
        {
            // Both collections start empty, so a new Patient can take items at once without null
            // checks.
            this.Appointments = new HashSet<Appointment>();
            this.MedicalHistories = new HashSet<MedicalHistory>();
        }
    
        public int Id { get; set; }
        public string Name { get; set; }
        public string Age { get; set; }
        public string Phone { get; set; }
        public string Address { get; set; }
    
        public virtual ICollection<Appointment> Appointments { get; set; }
        public virtual ICollection<MedicalHistory> MedicalHistories { get; set; }
    }
}
