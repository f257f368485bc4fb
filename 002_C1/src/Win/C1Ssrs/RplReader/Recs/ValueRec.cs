namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Marker base class with no members of its own.
    /// </summary>
    public class ValueRec : RplRec
    {
    }
}
