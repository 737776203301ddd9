/*
 * Inherits DataSet unchanged, so new instances start with no tables.
 */
namespace BOL
{
    public class dsAlegaciones : System.Data.DataSet
    {
    }
}
