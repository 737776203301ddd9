/*
 * A DataSet whose constructor adds one empty table, PATCD_CALIFICACIONES_LABORALES, without
 * columns.
 */
namespace BOL
{
    public class dsCalificacionesLaborales : System.Data.DataSet
    {
        public dsCalificacionesLaborales()
        {
            this.Tables.Add("PATCD_CALIFICACIONES_LABORALES");
        }
    }
}
