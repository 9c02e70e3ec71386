/*
 * Contract for the cache services: a caller passes a lambda that calls a method and gets back its
 * result, either cached or freshly fetched.
 */
using System;
using System.Linq.Expressions;
using Prinevia.Common.Timing;

namespace Prinevia.Common.Caching
{
    public interface ICacheService
    {
        bool Enabled { get; set; }
        bool RefreshMode { get; set; }
        TimeSpan ExpireAfter { get; set; }

        T GetObjectFromCache<T>(Expression<Func<T>> dataGetter, string extraDescription = "", TimingObject timingObject = null, bool useCache = true);
    }
}
