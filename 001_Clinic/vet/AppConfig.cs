namespace clinic
{
    /// <summary>
    /// Fixed rates of the clinic.
    /// </summary>
    class AppConfig
    {
        /// <summary>Charge for one night of an overnight stay, in baht.</summary>
        public static double overnight = 300;
    }
}
