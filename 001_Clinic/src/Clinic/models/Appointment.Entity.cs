/*
 * Entity for an appointment that links an optional doctor and patient by id, keeps its time as
 * text and holds the visits made under it.
 */
namespace Clinic.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class Appointment
    {
        public Appointment()
        {
            // Starting with an empty set lets a new appointment take visits without a null check.
            this.Visits = new HashSet<Visit>();
        }
    
        public int Id { get; set; }
        public Nullable<int> Docid { get; set; }
        public Nullable<int> Patid { get; set; }
        public string DateTime { get; set; }
    
        public virtual ICollection<Visit> Visits { get; set; }
        public virtual Doctor Doctor { get; set; }
        public virtual Patient Patient { get; set; }
    }
}
