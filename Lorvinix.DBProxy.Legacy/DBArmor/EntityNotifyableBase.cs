using System;
using System.ComponentModel;
using Newtonsoft.Json;
using System.Runtime.Serialization;


namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 可供GUI显示使用的实例基类
    /// 它派生于EntityBase类和INotifyPropertyChanged接口，
    /// 这样就可以很方面快捷的作为GUI的数据载体（它具备数据源的
    /// 行状态等很多高级功能）使用了，在此基础上，您可更进一步
    /// 使用以下方式绑定数据，当DataTable类型的属性RowState发生
    /// 变化时同样会通知绑定数据的控件更新显示
    /// 例如：textBox1.DataBindings.Add("Text", this.dataGridView1.DataSource, "UserName");
    ///       textBox2.DataBindings.Add("Text", this.dataGridView1.DataSource, "UserPassword");
    /// 
    /// 本类设计瞄向GUI组件对象使用，如果您只是当数据类使用
    /// 最好使用EntityBase类
    /// </summary>
    [JsonObject(MemberSerialization.OptIn)]//数据传输对象下JSon输出
    [DataContract]//下WCF数据传输对象下的输出
    [Serializable]
    public class EntityNotifyableBase : EntityBase, INotifyPropertyChanged, INotifyPropertyChanging
    {

        #region inotify member
        /// <summary>
        /// 设定使用的空的属性变化参数
        /// 因为多次使用该参数，为了优化器，
        /// 将参数从PropertyChanging定义为静态变量。
        /// 注意：该变量不可改写。
        /// 
        /// 注意：静态构造函数说明。
        ///    1，静态成员和静态构造函数是属于类的。而实例成员和实例构造函数是属于对象的
        ///　　　建议尽量不要在静态构造函数里对实例数据进行初始化
        ///　　2，静态构造函数一个类只能声明一个而且没有访问修饰符和没有参数。
        ///　　　由于构造函数是给新创建的对象做初始化，静态成员是属于类的，一个类就一份，
        ///　　　因此静态构造函数是给类做初始化
        ///　　3,静态构造函数的访问仅受限于．NET运行时，不可以由程序员在代码中显式调用
        ///　　4,一个类的静态构造函数只会被系统调用一次。第一次声明对象或者访问类的静态成员时，系统调用静态构造函数进行类初始化，
        ///　　5,如果一个类没有声明静态构造函数而只是声明了静态成员的初始化表达式，那么系统会自动添加一个隐式的静态构造函数。
        ///　　　隐式的静态构造函数由所有静态成员初始化器组成，按它们作为类声明部分的执行顺序执行
        /// 	
        /// 
        ///　　小结
        ///　　1，类中静态构造函数或者初始化表达式是第一次声明对象或者引用类的静态成员时执行，
        ///　　　也就是说第一次创建对象时执行一次
        ///　　2，同一个类只会有一个静态构造函数，而且不能显式声明名字和调用，也没有访问修饰符，
        ///　　　是保留特殊用法
        ///　　3，初始化的规则就是第一次执行初始化时会先初始化父类，再初始化类中的类
        ///　　　同一类中就按静态成员，静态初始化表达式所有静态初始化块的顺序进行初始化。
        ///　　　而且注意了1.静态成员初始表达式　　2.静态初始化块（只能访问到本代码位置之前声明过的其他静态成员，位置在后面的成员不能访问。静态初始化程序块中不允许使用this关键字。类的静态初始化肯定在其所有对象初始化之前完成）
        /// </summary>
        private static PropertyChangingEventArgs  emptyChangingEventArgs = new PropertyChangingEventArgs(string.Empty); //此外，由静态构造函数完成初始化



        /// <summary>
        /// 属性变化事件定义
        /// </summary>
        public event PropertyChangingEventHandler PropertyChanging;

        /// <summary>
        /// 改变属性完成后会触发此事件
        /// </summary>
        public event PropertyChangedEventHandler PropertyChanged;

        /// <summary>
        /// 当属性改变时触发此事件
        /// </summary>
        protected virtual void sendPropertyChanging()
        {
            if (this.PropertyChanging != null)
            {
                // Each change notice shares one static instance with an empty property name, which
                // binding clients take to mean that any property may have changed.
                this.PropertyChanging(this, emptyChangingEventArgs);
            }
        }

        /// <summary>
        /// 属性变化时触发
        /// </summary>
        /// <param name="propertyName"></param>
        public virtual void sendPropertyChanged(String propertyName)
        {
            if (this.PropertyChanged != null)
            {
                // A new argument object is made for each call, since the property name differs
                // each time.
                this.PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
        #endregion
    }
}
