/*
 * A DataSet whose constructor adds one empty table, PATCD_FINANCIACION_GASTO, without columns.
 */
namespace BOL
{
    public class dsFinanciacionGasto : System.Data.DataSet
    {
        public dsFinanciacionGasto()
        {
            this.Tables.Add("PATCD_FINANCIACION_GASTO");
        }
    }
}
