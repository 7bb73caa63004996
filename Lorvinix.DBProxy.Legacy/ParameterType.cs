/*
 * Parameter kinds valued 1, 16 and 64; DBFunction shares the value 16 with ConditionParameterType.
 */
namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 参数类型,这些字段值需要对应客户端的类
    /// </summary>
    public enum ParameterType
    {
		normal=1,
		DBFunction = 16,
		Identity=64,  
    }
}
