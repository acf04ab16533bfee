/*
 * Holds one static store of objects keyed by string and shared by every caller: SetCache adds or
 * overwrites an entry, GetCache reads it and ClearCache empties the whole store.
 */
using System;
using System.Collections;
namespace MELSALIN.WebServiceDAL
{
	public class DataCache
	{
		private static Hashtable ht = new Hashtable();
		public DataCache()
		{
		}
		public static object GetCache(string CacheKey)
		{
            // A null result means either that the key is missing or that it was stored with a null
            // value.
            if (ht.Contains(CacheKey))
            {
                return ht[CacheKey];
            }
            return null;
		}

        public static void SetCache(string CacheKey, object Value)
        {
            if (!ht.Contains(CacheKey))
            {
                ht.Add(CacheKey, Value);
            }
            else
            {
                ht[CacheKey] = Value;
            }
        }

        public static void ClearCache()
        {
            ht.Clear();
        }
	}
}
