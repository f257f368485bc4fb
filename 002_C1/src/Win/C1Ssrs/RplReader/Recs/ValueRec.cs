namespace C1.Win.C1Ssrs.RplReader.Recs
{
    /// <summary>
    /// Marker base class with no members of its own.
    /// </summary>
    public class ValueRec : RplRec
    {
        protected override void Read(RplReader rr)
        {
            // Stands for a RichTextBox's original value (property 34), whose layout this reader does not know.
            throw new System.NotSupportedException();
        }
    }
}
