namespace ralroTix
{
    /// <summary>
    /// Create a clone of the passed object
    /// </summary>
    public interface IDeepCloneable
    {
        /// <summary>
        /// DeepClone returns a copy that shares no mutable state with the source. ShallowClone may
        /// share referenced objects or arrays.
        /// </summary>
        object DeepClone();
        object ShallowClone();
    }

    /// <summary>
    /// The private constructor stops instances; members are meant to be used through the type.
    /// </summary>
    public class GenericUtils
    {
        private GenericUtils()
        {
        }

        /// <summary>
        /// Returns a new array of the same element type holding the DeepClone of each element,
        /// or null when the source is null.
        /// </summary>
        public static System.Array ArrayDeepClone(System.Array src)
        {
            if (src == null)
                return null;
            System.Array copy = System.Array.CreateInstance(src.GetType().GetElementType(), src.Length);
            for (int i = 0; i < src.Length; i++)
            {
                IDeepCloneable item = src.GetValue(i) as IDeepCloneable;
                copy.SetValue(item == null ? null : item.DeepClone(), i);
            }
            return copy;
        }
    }
}
