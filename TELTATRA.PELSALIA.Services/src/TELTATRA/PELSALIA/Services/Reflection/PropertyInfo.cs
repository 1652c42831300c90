namespace TELTATRA.PELSALIA.Services.Reflection
{
    using System;

    /// <summary>
    /// Tells how a property's value is written into a template: as a yes/no image, as text or as a list.
    /// </summary>
    public class PropertyInfo
    {
        private readonly System.Reflection.PropertyInfo property;

        public PropertyInfo(System.Reflection.PropertyInfo Property)
        {
            property = Property;
        }

        public bool IsPropertyTypeBool()
        {
            return property.PropertyType == typeof(bool);
        }

        public bool IsPropertyTypeText()
        {
            Type type = Nullable.GetUnderlyingType(property.PropertyType) ?? property.PropertyType;
            return type == typeof(string) || type == typeof(decimal) || type == typeof(DateTime) || type.IsEnum || (type.IsPrimitive && type != typeof(bool));
        }

        public bool IsPropertyArray()
        {
            return property.PropertyType.IsArray;
        }

        public bool IsPropertyValueTrue(object Object)
        {
            return property.GetValue(Object, null) is bool value && value;
        }
    }
}
