/*
 * Marker interface that declares no members.
 */
namespace Clinic.Models
{
    public interface IAccount
    {
    }
}
