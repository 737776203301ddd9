/*
 * Like dsSolicitudes, its constructor adds one empty PATCD_SOLICITUDES table.
 */
namespace BOL
{
    public class dsSolicitudesAnt : System.Data.DataSet
    {
        public dsSolicitudesAnt()
        {
            this.Tables.Add("PATCD_SOLICITUDES");
        }
    }
}
