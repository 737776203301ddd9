/*
 * An empty DataSet subtype; any tables must be added by callers.
 */
namespace BOL
{
    public class dsComparativaCantidad : System.Data.DataSet
    {
    }
}
