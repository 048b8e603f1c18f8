using System;

namespace clinic
{
    class func
    {
        /// <summary>
        /// The date part of a date-time text written in the current culture; text that is no
        /// date comes back as it is.
        /// </summary>
        public static string date_only(string datetime)
        {
            DateTime d;
            if (DateTime.TryParse(datetime, out d))
            {
                return d.ToShortDateString();
            }
            return datetime;
        }
    }
}
