using C1.Win.C1Ssrs;

namespace C1.Win.C1Ssrs.RplReader.Recs
{
    #region		Base and special records
    /// <summary>
    /// Factory that produces a new, empty record instance.
    /// </summary>
    public delegate RplRec CreateRplRec();

    #endregion		// Base and special records

#pragma warning disable 1591

    #region		Preview layout records

    #endregion		// Preview layout records

#pragma warning restore 1591

}
