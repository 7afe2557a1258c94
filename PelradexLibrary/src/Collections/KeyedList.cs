/*
 * Keeps a Hashtable for lookups by key next to an ArrayList of DictionaryEntry values that holds
 * the order, and every change writes both, so the two always hold the same pairs. Reads by key go
 * to the table, while enumeration, Keys, Values and CopyTo walk the list. For example, Add("b",
 * 2), Add("a", 1) and then Insert(1, "c", 3) give the keys in the order b, c, a.
 */
using System;
using System.Collections;

namespace PelradexLibrary.Collections
{
    /// <summary>
    /// A dictionary that keeps its entries in insertion order: lookups by key, enumeration,
    /// Keys and Values follow the order in which the entries were added or inserted.
    /// </summary>
    [Serializable]
    public class KeyedList : IDictionary, IOrderedDictionary
    {
        private readonly Hashtable table = new Hashtable();
        private readonly ArrayList list = new ArrayList();

        public int Count { get { return list.Count; } }

        public object this[object key]
        {
            // A missing key gives null, as Hashtable does.
            get { return table[key]; }
            set
            {
                // Replacing a value keeps the entry at its position, and a new key is appended at
                // the end.
                int index = IndexOf(key);
                if (index < 0)
                {
                    Add(key, value);
                    return;
                }
                table[key] = value;
                list[index] = new DictionaryEntry(key, value);
            }
        }

        public ICollection Keys
        {
            get
            {
                // Keys and Values are new lists copied at each call, so later changes to the
                // KeyedList don't show in them.
                ArrayList keys = new ArrayList(list.Count);
                foreach (DictionaryEntry entry in list) keys.Add(entry.Key);
                return keys;
            }
        }

        public ICollection Values
        {
            get
            {
                ArrayList values = new ArrayList(list.Count);
                foreach (DictionaryEntry entry in list) values.Add(entry.Value);
                return values;
            }
        }

        public void Add(object key, object value)
        {
            // The table is written first, so a duplicate or null key throws there before the list
            // has changed, and both stay in step.
            table.Add(key, value);
            list.Add(new DictionaryEntry(key, value));
        }

        public void Insert(int index, object key, object value)
        {
            // An index equal to Count appends, so Insert(Count, key, value) acts like Add.
            if (index < 0 || index > list.Count) throw new ArgumentOutOfRangeException("index");
            // As in Add, a duplicate or null key throws here before the list is touched.
            table.Add(key, value);
            list.Insert(index, new DictionaryEntry(key, value));
        }

        public bool Contains(object key) { return table.ContainsKey(key); }

        /// <summary>
        /// A linear search with the stored key's Equals, so it takes time in proportion to Count;
        /// it gives -1 when the key is absent.
        /// </summary>
        public int IndexOf(object key)
        {
            for (int i = 0; i < list.Count; i++)
                if (((DictionaryEntry)list[i]).Key.Equals(key)) return i;
            return -1;
        }

        public void Remove(object key)
        {
            int index = IndexOf(key);
            // A key that is not present is ignored.
            if (index >= 0) RemoveAt(index);
        }

        public void RemoveAt(int index)
        {
            // Reading list[index] first means an index out of range throws before the table is
            // touched.
            table.Remove(((DictionaryEntry)list[index]).Key);
            list.RemoveAt(index);
        }

        public void Clear()
        {
            table.Clear();
            list.Clear();
        }

        public IDictionaryEnumerator GetEnumerator() { return new Enumerator(list.GetEnumerator()); }

        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }

        /// <summary>
        /// Copies the DictionaryEntry items in insertion order.
        /// </summary>
        public void CopyTo(Array array, int index) { list.CopyTo(array, index); }

        public bool IsFixedSize { get { return false; } }
        public bool IsReadOnly { get { return false; } }
        public bool IsSynchronized { get { return false; } }
        public object SyncRoot { get { return this; } }

        private sealed class Enumerator : IDictionaryEnumerator
        {
            private readonly IEnumerator inner;
            public Enumerator(IEnumerator inner) { this.inner = inner; }
            public DictionaryEntry Entry { get { return (DictionaryEntry)inner.Current; } }
            public object Key { get { return Entry.Key; } }
            public object Value { get { return Entry.Value; } }
            public object Current { get { return inner.Current; } }
            public bool MoveNext() { return inner.MoveNext(); }
            public void Reset() { inner.Reset(); }
        }
    }
}
