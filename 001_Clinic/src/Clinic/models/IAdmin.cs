/*
 * Declares no members, so implementing it adds no code.
 */
namespace Clinic.Models
{
    public interface IAdmin
    {
    }
}
