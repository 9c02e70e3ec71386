/*
 * Holds the session id string that an authentication reply carries.
 */
namespace Prinevia.Catalog.Ghs
{
    internal class AuthResponse
    {
        public string SessionId { get; set; }
    }
}
