/*
 * Attribute holding a short display name. The name is either passed directly or looked up in a
 * type's resources under the current UI culture, using the key itself when the lookup finds
 * nothing. Equality and hash code depend only on DisplayName. An instance counts as default when
 * its name equals that of Default, which holds the empty string.
 */
namespace Lorvinix.ShareModule.MyResourceManager
{
    using System;

    public class ShortDisplayNameAttribute : System.Attribute
    {
        private string _displayName;

        public static readonly ShortDisplayNameAttribute Default = new ShortDisplayNameAttribute();

        /// <summary>
        /// Virtual, so a derived attribute can supply its own name, and Equals and GetHashCode then
        /// use the overridden value.
        /// </summary>
        public virtual string DisplayName => DisplayNameValue;

        protected string DisplayNameValue
        {
            get
            {
                return this._displayName;
            }
            set
            {
                this._displayName = value;
            }
        }

        public ShortDisplayNameAttribute() : this(string.Empty)
        {
        }

        /// <summary>
        /// The key doubles as the default value, so a missing entry leaves the raw key as the
        /// display name.
        /// </summary>
        public ShortDisplayNameAttribute(System.Type pType, string pNameRes) : this(ResourceHelper.getStringFromResByType(pType, pNameRes, pNameRes))
        {
        }

        public ShortDisplayNameAttribute(string displayName)
        {
            this._displayName = displayName;
        }

        public override bool Equals(object obj)
        {
            if (obj == this)
            {
                return true;
            }
            ShortDisplayNameAttribute attribute = obj as ShortDisplayNameAttribute;
            if (attribute != null)
            {
                return (attribute.DisplayName == this.DisplayName);
            }
            return false;
        }

        /// <summary>
        /// A null display name passed to the string constructor makes this throw
        /// NullReferenceException.
        /// </summary>
        public override int GetHashCode() => 
            this.DisplayName.GetHashCode();

        public override bool IsDefaultAttribute() => 
            this.Equals(Default);
    }
}
