/*
 * A DataSet subclass that adds no tables, fields or behaviour.
 */
namespace BOL
{
    public class DsBaremaSol : System.Data.DataSet
    {
    }
}
