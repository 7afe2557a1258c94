namespace PelradexLibrary.Collections
{
    /// <summary>
    /// Represents a generic collection of key/value pairs that are ordered
    /// independently of the key and value.
    /// </summary>
    public interface IOrderedDictionary
    {
        /// <summary>
        /// Insert an element at the specified index.
        /// </summary>
        /// <param name="index">The zero-based index at which <paramref name="key"/>
        /// and <paramref name="value"/> should be inserted.</param>
        /// <param name="key">The key to insert.</param>
        /// <param name="value">The value to insert.</param>
        void Insert(int index, object key, object value);

        /// <summary>
        /// Removes an element from the specified index.
        /// </summary>
        /// <param name="index">The zero-based index from which a key/value
        /// pair should be removed.</param>
        void RemoveAt(int index);
    }
}
