using System;
using System.Collections.Generic;

namespace ralroTix
{
    /// <summary>
    /// Key and value are read-only after construction, so one entry can safely sit in several
    /// CDictionary lists at once.
    /// </summary>
    [Serializable]
    public class CDic_dt<TKey, TValue>
    {
        private TKey key;
        private TValue val;

        public TKey Key
        {
            get { return key; }
        }

        public TValue Val
        {
            get { return val; }
        }

        public CDic_dt(TKey key, TValue val)
        {
            this.key = key;
            this.val = val;
        }
    }

    [Serializable]
    public class ValueNotFoundException : Exception
    {
        public ValueNotFoundException() : base() { }
        public ValueNotFoundException(string message) : base(message) { }
        public ValueNotFoundException(string message, Exception innerException) : base(message, innerException) { }
        protected ValueNotFoundException(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context) : base(info, context) { }
    }

    /// <summary>
    /// Entries are kept in a plain list in insertion order, and every lookup is a linear scan. Keys
    /// are unique only because Add skips duplicates; the index setter does not check for them.
    /// </summary>
    public class CDictionary<TKey, TValue> where TKey : IComparable<TKey> where TValue : IComparable<TValue>
    {
        private List<CDic_dt<TKey, TValue>> list;

        public CDictionary()
        {
            list = new List<CDic_dt<TKey, TValue>>();
        }

        public CDictionary(int capacity)
        {
            list = new List<CDic_dt<TKey, TValue>>(capacity);
        }

        /// <summary>
        /// Copies the list but not the entries. Since entries are immutable, sharing them between
        /// the two dictionaries is harmless.
        /// </summary>
        public CDictionary(CDictionary<TKey, TValue> src)
        {
            if (src == null)
                throw new ArgumentNullException("src");
            list = new List<CDic_dt<TKey, TValue>>();
            for (int i = 0; i < src.Count; i++)
                list.Add(src[i]);
        }

        public int Count
        {
            get { return list.Count; }
        }

        public CDic_dt<TKey, TValue> this[int index]
        {
            get
            {
                // Only the upper bound is checked here. A negative index still fails, because List
                // throws ArgumentOutOfRangeException itself.
                if (index >= list.Count)
                    throw new ArgumentOutOfRangeException();
                return list[index];
            }
            set
            {
                if (index >= list.Count)
                    throw new ArgumentOutOfRangeException();
                list[index] = value;
            }
        }

        /// <summary>
        /// Remove the item at the passed index
        /// </summary>
        public void RemoveAt(int index)
        {
            list.RemoveAt(index);
        }

        /// <summary>
        /// Remove val from our list
        /// </summary>
        /// <param name="val">The entry to remove</param>
        public void Remove(CDic_dt<TKey, TValue> val)
        {
            list.Remove(val);
        }

        /// <summary>
        /// Add the val in the list (if its key is not already there)
        /// </summary>
        /// <param name="val">The entry to add</param>
        public void Add(CDic_dt<TKey, TValue> val)
        {
            Add(val.Key, val.Val);
        }

        /// <summary>
        /// Add the val in the list (if its key is not already there)
        /// </summary>
        /// <param name="key">The key of our couple</param>
        /// <param name="val">The value connected to our key</param>
        public void Add(TKey key, TValue val)
        {
            // A key that is already present is ignored without any error, and the first value
            // stays in place.
            if (FindKeyEntry(key) == -1)
                list.Add(new CDic_dt<TKey, TValue>(key, val));
        }

        /// <summary>
        /// Get the value connected to the passed key in our list
        /// </summary>
        /// <param name="key">The key that we're looking for</param>
        /// <returns>The value connected to the key that we're looking for</returns>
        public TValue GetValueFromKey(TKey key)
        {
            int index = FindKeyEntry(key);
            // KeyNotFoundException is thrown here, not the ValueNotFoundException declared above.
            if (index == -1)
                throw new System.Collections.Generic.KeyNotFoundException();
            return list[index].Val;
        }

        /// <summary>
        /// Return the index of the passed key in our list
        /// </summary>
        /// <param name="key">The key that we're looking for</param>
        /// <returns>The index of the key in our list, or -1 (if our key is not found)</returns>
        public int FindKeyEntry(TKey key)
        {
            // For value-type keys this test is never true.
            if (key == null)
                throw new ArgumentNullException("key");
            if (list.Count != 0)
            {
                for (int i = 0; i < list.Count; i++)
                {
                    // Keys match through CompareTo, whereas CheckItem below matches through
                    // Equals. A key type should keep the two consistent.
                    if (list[i].Key.CompareTo(key) == 0)
                        return i;
                }
            }
            return -1;
        }

        /// <summary>
        /// Check if the passed item is in our list
        /// </summary>
        /// <param name="item">The item that we want to check if it's in our list</param>
        /// <returns>True if the passed item is in our list, false otherwise</returns>
        public bool CheckItem(CDic_dt<TKey, TValue> item)
        {
            if (item == null)
                throw new ArgumentNullException("item");
            if (list.Count != 0)
            {
                for (int i = 0; i < list.Count; i++)
                {
                    if (list[i].Key.Equals(item.Key))
                        if (list[i].Val.Equals(item.Val))
                            return true;
                }
            }
            return false;
        }
    }
}
