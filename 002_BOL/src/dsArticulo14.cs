/*
 * A DataSet whose constructor creates one empty, column-less table named PATCD_ARTICULO_14.
 */
namespace BOL
{
    public class dsArticulo14 : System.Data.DataSet
    {
        public dsArticulo14()
        {
            this.Tables.Add("PATCD_ARTICULO_14");
        }
    }
}
