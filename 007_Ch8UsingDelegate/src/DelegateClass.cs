/*
 * Computes a product by repeatedly calling an addition function supplied by the caller.
 */
namespace Ch8_UsingDelegate
{
    public class DelegateClass
    {
        public delegate int Add(int x, int y);

        public object Multiplier(int number, int multiply, Add myAddFunction)
        {
            int result = 0;

            // Runs multiply times, so 5 and 4 give 0, 5, 10, 15, then 20, and a multiply of zero
            // or less returns 0.
            for (int i = 1; i <= multiply; i = checked(i + 1))
            {
                result = myAddFunction(result, number);
            }
            return result;
        }
    }
}
