/*
 * Caches the result of a method-call lambda in one process-wide dictionary shared by every
 * instance. GetObjectFromCache builds a key from the called method's declaring type and name, the
 * current value of each argument and the extra description. Unless RefreshMode is set, it looks
 * that key up first. When the lookup gives nothing, it runs the lambda through GetData and stores
 * the result under the key.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using System.Web;
using Prinevia.Common.Timing;

namespace Prinevia.Common.Caching
{
	public class InMemoryCacheService : ICacheService
	{
		public bool RefreshMode { get; set; }

		public bool Enabled { get; set; }

		public TimeSpan ExpireAfter { get; set; }

		/// <summary>
		/// Static, so all instances share one store for the life of the process; every read and
		/// write goes through lock(_cache).
		/// </summary>
		private static Dictionary<string, object> _cache = new Dictionary<string, object>();

		private T GetData<T>(Expression<Func<T>> dataGetter, TimingObject timing, bool useCache)
		{
			// Builds the timing label: with useCache true and RefreshMode false it becomes " ->
			// not found! -> fetching data", and with RefreshMode true it becomes " -> refreshing
			// data".
			var timingTxt = RefreshMode ? " -> refreshing data" : " -> fetching data";
			if (useCache && !RefreshMode)
				timingTxt = " -> not found!" + timingTxt;
			timing?.AddTiming(timingTxt, false);
			var method = dataGetter.Compile();
			return method.Invoke();
		}

		public T GetObjectFromCache<T>(Expression<Func<T>> dataGetter, string extraDescription = "",
			TimingObject timingObject = null, bool useCache = true)
		{
			var timing = TimingObject.GetSubTiming(timingObject, "GetObjectFromCache");

			// As in the dummy service, the body must be a method call, or the next line throws.
			var methodCallExpression = dataGetter.Body as MethodCallExpression;
			var keyPrepend = $"{methodCallExpression.Method.DeclaringType.FullName}->{methodCallExpression.Method.Name}";
			// Each argument expression is compiled and run here so that its current value can go
			// into the key.
			var values = methodCallExpression.Arguments.Select(GetValueOfParameter<T>).ToArray();

			var msg = useCache ? " from mem cache" : " not using cache";
			timing?.AddTiming($"Get data{msg}: {methodCallExpression.Method.Name} {extraDescription}", false);

			// With useCache false the store is neither read nor written.
			if (!useCache)
			{
				var dataOnly = GetData(dataGetter, timing, false);
				timing?.AddTiming("GetObjectFromCache finish", false);
				return dataOnly;
			}

			// e.g. Load(5) with description "x" gives "Ns.Repo->Load_" + the key fragment for 5 +
			// "_x".
			var keys = values.Select(o=>StringFunctions.GetCacheKey(o)).ToList();

			var combinedKey = keyPrepend + "_" + string.Join("_", keys) +  "_" + extraDescription;

			// get data from memory cache
			T data = default(T);
			// In RefreshMode the lookup is skipped, so data stays default, the source is queried
			// and its result overwrites any cached entry.
			if (!RefreshMode) data = GetObjectFromCache<T>(combinedKey);

			// if no data, get data and write it to memory
			if (data.IsNullOrDefault())
			{
				// Reached on a miss, because an absent key yields default(T) from the lookup, and
				// always in RefreshMode.
				data = GetData(dataGetter, timing, true);
				timing?.AddTiming(" -> write data to cache", false);
				WriteObjectToCache(combinedKey, data);
			}
			else
				timing?.AddTiming(" -> found!", false);

			// return data
			timing?.AddTiming("GetObjectFromCache finish", false);
			return data;
		}

		private static object GetValueOfParameter<T>(Expression parameter)
		{
			var lambdaParameter = Expression.Lambda(parameter);
			var l = lambdaParameter.Compile();
			return l.DynamicInvoke();
		}

		/// <summary>
		/// Returns default(T) for an absent key, so callers cannot tell a missing entry from a
		/// stored default.
		/// </summary>
		private static T GetObjectFromCache<T>(string key)
		{
			lock (_cache)
			{
				if (_cache.ContainsKey(key))
					return (T)_cache[key];
			}
			return default(T);
		}

		private static void WriteObjectToCache<T>(string key, T data)
		{
			// Written under the lock so two writers racing on one key cannot corrupt the store; the
			// last value stays, which also lets a refresh replace a cached value.
			lock (_cache)
			{
				_cache[key] = data;
			}
		}
	}
}
