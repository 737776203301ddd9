/*
 * A DataSet subclass that adds no tables, fields or behaviour.
 */
namespace BOL
{
    public class dsMaterias : System.Data.DataSet
    {
    }
}
