/*
 * A DataSet whose constructor adds one empty table, PATCD_SOLICITUDES, without columns.
 */
namespace BOL
{
    public class dsSolicitudes : System.Data.DataSet
    {
        public dsSolicitudes()
        {
            this.Tables.Add("PATCD_SOLICITUDES");
        }
    }
}
