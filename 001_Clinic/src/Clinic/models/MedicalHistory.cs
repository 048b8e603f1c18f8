/*
 * Entity tying a patient to a visit by optional ids, with navigation properties that load each
 * related row.
 */
namespace Clinic.Models
{
    using System;
    
    public partial class MedicalHistory
    {
        public int Id { get; set; }
        public Nullable<int> VisitID { get; set; }
        public Nullable<int> Patid { get; set; }
    
        public virtual Patient Patient { get; set; }
        public virtual Visit Visit { get; set; }
    }
}
