/*
 * Declares an IAdmin implementation that adds no members of its own.
 */
using System.Web;

namespace Clinic.Models
{
    public class AdminClass : IAdmin
    {
    }
}
