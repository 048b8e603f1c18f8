/*
 * Entity for one visit under an appointment, holding diagnosis and treatment text and the medical
 * history rows that reference it.
 */
namespace Clinic.Models
{
    using System;
    using System.Collections.Generic;
    
    public partial class Visit
    {
        public Visit()
        {
            // The empty set lets a new visit take history rows at once.
            this.MedicalHistories = new HashSet<MedicalHistory>();
        }
    
        public int Id { get; set; }
        public Nullable<int> Appid { get; set; }
        public string VisitDiagnose { get; set; }
        public string VisitTreatement { get; set; }
    
        public virtual Appointment Appointment { get; set; }
        public virtual ICollection<MedicalHistory> MedicalHistories { get; set; }
    }
}
