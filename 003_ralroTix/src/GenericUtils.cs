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
    }
}
