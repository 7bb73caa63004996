/*
 * Comparison operators for conditions, each a distinct power of two from 1 to 8192.
 */
namespace Lorvinix.DBProxy
{
	public enum CompareType
	{
        /// <summary>
        /// 条件关系
        /// </summary>
        Big=1, 
        Small=2,
        Equal=4, 
        BigAndEqual = 8, 
        SmallAndEqual=16,
        NotEqual = 32,
        Like = 64,
        Is = 128,
        In = 256,
        NotIn = 512,
        BitContain = 1024,
        Between=2048,
        NotBetween=4096,
        Mod=8192,
	}
}
