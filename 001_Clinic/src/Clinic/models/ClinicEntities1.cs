/*
 * Entity Framework context for the clinic database, where each DbSet exposes one table. Callers
 * create an instance, query or change it, then call SaveChanges.
 */
namespace Clinic.Models
{
    using System.Data.Entity;
    using System.Data.Entity.Infrastructure;
    
    public partial class ClinicEntities1 : DbContext
    {
        /// <summary>
        /// Reads the connection string and model mapping named ClinicEntities1 from configuration.
        /// </summary>
        public ClinicEntities1()
            : base("name=ClinicEntities1")
        {
        }
    
        protected override void OnModelCreating(DbModelBuilder modelBuilder)
        {
            // Throwing here refuses to build a Code First model, so the mapping must come from
            // that configured model.
            throw new UnintentionalCodeFirstException();
        }
    
        public DbSet<Appointment> Appointments { get; set; }
        public DbSet<Doctor> Doctors { get; set; }
        public DbSet<Inbox> Inboxes { get; set; }
        public DbSet<MedicalHistory> MedicalHistories { get; set; }
        public DbSet<Patient> Patients { get; set; }
        public DbSet<User> Users { get; set; }
        public DbSet<Visit> Visits { get; set; }
        public DbSet<Uinbox> Uinboxes { get; set; }
    }
}
