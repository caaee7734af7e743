namespace CustomObjects
{
    /// <summary>
    /// A pair compared by value (usable as a dictionary key).
    /// </summary>
    public class Tuple<T1, T2> : System.Tuple<T1, T2>
    {
        public Tuple(T1 item1, T2 item2) : base(item1, item2) { }
    }
}
