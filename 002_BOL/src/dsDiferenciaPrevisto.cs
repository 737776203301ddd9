/*
 * A DataSet subclass that adds no tables, fields or behaviour.
 */
namespace BOL
{
    public class dsDiferenciaPrevisto : System.Data.DataSet
    {
    }
}
