/*
 * A DataSet whose constructor adds one empty table, PATCD_SOLICITUDES_PAGO, without columns.
 */
namespace BOL
{
    public class dsSolicitudPago : System.Data.DataSet
    {
        public dsSolicitudPago()
        {
            this.Tables.Add("PATCD_SOLICITUDES_PAGO");
        }
    }
}
