namespace TELTATRA.PELSALIA.OBDALIO.View.Controls
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Linq;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Lets data bindings follow INotifyPropertyChanged under Mono. Mono's WinForms binding updates a
    /// control from a plain object only through a "[Property]Changed" event that TypeDescriptor
    /// finds, so every INotifyPropertyChanged type is given such an event for each property that has
    /// none, raised from PropertyChanged. Registered once, when this assembly is loaded.
    /// </summary>
    internal static class NotifyPropertyChangedBinding
    {
        [ModuleInitializer]
        internal static void Register()
        {
            TypeDescriptor.AddProvider(new Provider(TypeDescriptor.GetProvider(typeof(object))), typeof(object));
        }

        private class Provider : TypeDescriptionProvider
        {
            public Provider(TypeDescriptionProvider Parent) : base(Parent)
            {
            }

            public override ICustomTypeDescriptor GetTypeDescriptor(Type ObjectType, object Instance)
            {
                ICustomTypeDescriptor descriptor = base.GetTypeDescriptor(ObjectType, Instance);
                return typeof(INotifyPropertyChanged).IsAssignableFrom(ObjectType) ? new Descriptor(descriptor, ObjectType) : descriptor;
            }
        }

        private class Descriptor : CustomTypeDescriptor
        {
            private readonly Type componentType;

            public Descriptor(ICustomTypeDescriptor Parent, Type ComponentType) : base(Parent)
            {
                componentType = ComponentType;
            }

            public override EventDescriptorCollection GetEvents()
            {
                return AddChangedEvents(base.GetEvents());
            }

            public override EventDescriptorCollection GetEvents(Attribute[] Attributes)
            {
                return AddChangedEvents(base.GetEvents(Attributes));
            }

            private EventDescriptorCollection AddChangedEvents(EventDescriptorCollection Events)
            {
                List<EventDescriptor> events = Events.Cast<EventDescriptor>().ToList();
                foreach (PropertyDescriptor property in GetProperties())
                {
                    if (Events.Find(property.Name + "Changed", false) == null)
                        events.Add(new ChangedEvent(componentType, property.Name));
                }
                return new EventDescriptorCollection(events.ToArray(), true);
            }
        }

        private class ChangedEvent : EventDescriptor
        {
            private static readonly ConditionalWeakTable<object, List<Tuple<string, Delegate, PropertyChangedEventHandler>>> handlers = new ConditionalWeakTable<object, List<Tuple<string, Delegate, PropertyChangedEventHandler>>>();
            private readonly Type componentType;
            private readonly string propertyName;

            public ChangedEvent(Type ComponentType, string PropertyName) : base(PropertyName + "Changed", null)
            {
                componentType = ComponentType;
                propertyName = PropertyName;
            }

            public override Type ComponentType => componentType;

            public override Type EventType => typeof(EventHandler);

            public override bool IsMulticast => true;

            public override void AddEventHandler(object Component, Delegate Value)
            {
                EventHandler handler = (EventHandler)Value;
                PropertyChangedEventHandler propertyChanged = (sender, e) =>
                {
                    if (string.IsNullOrEmpty(e.PropertyName) || e.PropertyName == propertyName)
                        handler(sender, EventArgs.Empty);
                };
                ((INotifyPropertyChanged)Component).PropertyChanged += propertyChanged;
                handlers.GetOrCreateValue(Component).Add(Tuple.Create(propertyName, Value, propertyChanged));
            }

            public override void RemoveEventHandler(object Component, Delegate Value)
            {
                List<Tuple<string, Delegate, PropertyChangedEventHandler>> list = handlers.GetOrCreateValue(Component);
                Tuple<string, Delegate, PropertyChangedEventHandler> entry = list.FirstOrDefault(e => e.Item1 == propertyName && e.Item2.Equals(Value));
                if (entry != null)
                {
                    ((INotifyPropertyChanged)Component).PropertyChanged -= entry.Item3;
                    list.Remove(entry);
                }
            }
        }
    }
}

namespace System.Runtime.CompilerServices
{
    /// <summary>
    /// Marks a method the compiler runs when the assembly is loaded (not in .NET Framework 4.8).
    /// </summary>
    [AttributeUsage(AttributeTargets.Method, AllowMultiple = false)]
    internal sealed class ModuleInitializerAttribute : Attribute
    {
    }
}
