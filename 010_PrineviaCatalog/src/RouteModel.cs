/*
 * Holds a route's id and its date and time.
 */
using System;

namespace Prinevia.Catalog
{
    public class RouteModel
    {
        public string Id { get; set; }
        public DateTime When { get; set; }
    }
}
