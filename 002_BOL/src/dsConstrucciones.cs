/*
 * A DataSet subclass that adds no tables, fields or behaviour.
 */
namespace BOL
{
    public class dsConstrucciones : System.Data.DataSet
    {
    }
}
