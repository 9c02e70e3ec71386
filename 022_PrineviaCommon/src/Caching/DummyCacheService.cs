/*
 * Serves each request by compiling and invoking the given lambda, so data is always fetched fresh
 * and nothing is kept between calls. Timing steps are recorded under a sub-timing when a timing
 * object is passed.
 */
using System;
using System.Linq;
using System.Linq.Expressions;
using Prinevia.Common.Timing;

namespace Prinevia.Common.Caching
{
    public class DummyCacheService : ICacheService
    {
        public bool Enabled { get; set; }
        public bool RefreshMode { get; set; }
        public TimeSpan ExpireAfter { get; set; }

        public T GetObjectFromCache<T>(Expression<Func<T>> dataGetter, string extraDescription = "", TimingObject timingObject = null, bool useCache = true)
        {
            var timing = TimingObject.GetSubTiming(timingObject, "GetObjectFromCache");

            // The lambda body must be a method call such as () => repo.Load(id); for any other
            // body the cast yields null and the next line throws.
            var methodCallExpression = dataGetter.Body as MethodCallExpression;
            var keyPrepend = $"{methodCallExpression.Method.DeclaringType.FullName}->{methodCallExpression.Method.Name}";
            var values = methodCallExpression.Arguments.Select(GetValueOfParameter<T>).ToArray();

            timing?.AddTiming($"DummyCache -> fetching {methodCallExpression.Method.Name} {extraDescription}", false);
            var method = dataGetter.Compile();
            var data = method.Invoke();
            timing?.AddTiming("GetObjectFromCache finish", false);
            return data;
        }

        /// <summary>
        /// Evaluates one argument expression by wrapping it in a parameterless lambda, compiling it
        /// and running it.
        /// </summary>
        private static object GetValueOfParameter<T>(Expression parameter)
        {
            var lambdaParameter = Expression.Lambda(parameter);
            var l = lambdaParameter.Compile();
            return l.DynamicInvoke();
        }
    }
}
