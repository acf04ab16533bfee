/*
 * Keeps a process-wide Hashtable from key to object; writes and Clear lock on its SyncRoot, while
 * GetCache reads without locking.
 */
using System;
using System.Collections;

namespace MELSALIN.DALFactory
{
    public class DataCache
    {
        private static Hashtable ht = new Hashtable();
        /// <summary>
        /// Returns null both for an absent key and for a key stored with a null value, so callers
        /// cannot tell them apart.
        /// </summary>
        public static object GetCache(string CacheKey)
        {
            if (ht.Contains(CacheKey))
            {
                return ht[CacheKey];
            }
            else
            {
                return null;
            }
        }

        public static void SetCache(string CacheKey, object Value)
        {
            lock (ht.SyncRoot)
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

        }

        public static void ClearCache()
        {
            lock (ht.SyncRoot)
            {
                ht.Clear();
            }
        }
    }
}
