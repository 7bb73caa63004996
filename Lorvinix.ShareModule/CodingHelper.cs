namespace Lorvinix.ShareModule
{
    /// <summary>
    /// 编程扩展助手
    /// </summary>
    public class CodingHelper
    {
        /// <summary>
        /// 三目表达式替代
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="condition">条件</param>
        /// <param name="trueValue">条件为真时返回值</param>
        /// <param name="falseValue">条件为假时返回值</param>
        /// <returns>如果条件为真返回第二个参数，否则返回第三个。功能如 <code>condition ? trueValue : falseValue</code></returns>
        public static T iif<T>(bool condition, T trueValue, T falseValue)
        {
            // Both values are evaluated before the call, unlike the ?: operator, so side effects
            // or exceptions from either argument always happen regardless of condition.
            if (condition)
            {
                return trueValue;
            }
            return falseValue;
        }
    }
}
