/*
 * Adds a TypeDescriptor provider for every type so that WinForms data binding finds a
 * "[Property]Changed" event for each property. Provider picks, per type, between the notifying and
 * the plain Descriptor or leaves the description as it is. For notifying types, ChangedEvent maps
 * each subscription onto PropertyChanged. For plain types, the Descriptor wraps each property in a
 * WritingProperty, whose setter calls WrittenEvent.Raise, which runs the handlers that
 * WrittenEvent stored for that object. Handler lists live in ConditionalWeakTables keyed by the
 * bound object, so a subscription does not keep that object alive.
 */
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
    /// A plain object (no INotifyPropertyChanged, no component, no list) gets the same events, raised
    /// when a binding writes one of its properties: .NET then refreshes every other binding of that
    /// object (its PropertyManager pushes them all), Mono only the written one.
    /// </summary>
    internal static class NotifyPropertyChangedBinding
    {
        [ModuleInitializer]
        internal static void Register()
        {
            // Registering for typeof(object), with the previous provider as parent, makes the
            // provider answer for every type, while the base calls still return the previous
            // description.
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
                // This check comes first, so a type that implements INotifyPropertyChanged and
                // also a list or component interface still gets the notifying descriptor.
                if (typeof(INotifyPropertyChanged).IsAssignableFrom(ObjectType))
                    return new Descriptor(descriptor, ObjectType, true);
                // Value types fail IsClass, so they keep the parent's descriptor unchanged, as do
                // strings, components and lists.
                bool isPlain = ObjectType.IsClass && ObjectType != typeof(string) && !typeof(IComponent).IsAssignableFrom(ObjectType) && !typeof(System.Collections.IEnumerable).IsAssignableFrom(ObjectType);
                return isPlain ? new Descriptor(descriptor, ObjectType, false) : descriptor;
            }
        }

        private class Descriptor : CustomTypeDescriptor
        {
            private readonly Type componentType;
            private readonly bool isNotifying;

            public Descriptor(ICustomTypeDescriptor Parent, Type ComponentType, bool IsNotifying) : base(Parent)
            {
                componentType = ComponentType;
                isNotifying = IsNotifying;
            }

            public override PropertyDescriptorCollection GetProperties()
            {
                return WrapProperties(base.GetProperties());
            }

            public override PropertyDescriptorCollection GetProperties(Attribute[] Attributes)
            {
                return WrapProperties(base.GetProperties(Attributes));
            }

            private PropertyDescriptorCollection WrapProperties(PropertyDescriptorCollection Properties)
            {
                // Notifying types report their changes through PropertyChanged, so their writes
                // need no interception.
                if (isNotifying)
                    return Properties;
                // Entries that are already wrapped are kept as they are; wrapping twice would
                // raise WrittenEvent once more after each write.
                return new PropertyDescriptorCollection(Properties.Cast<PropertyDescriptor>().Select(property => property is WritingProperty ? property : new WritingProperty(property)).ToArray(), true);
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
                // This calls the descriptor's own GetProperties override, so for plain types it
                // iterates the wrapped properties; only their names are used here.
                foreach (PropertyDescriptor property in GetProperties())
                {
                    // The lookup uses the original collection, so a declared event is never
                    // duplicated. Example: a class with Name, Age and its own NameChanged event
                    // gets only AgeChanged added.
                    if (Events.Find(property.Name + "Changed", false) == null)
                        events.Add(isNotifying ? new ChangedEvent(componentType, property.Name) : (EventDescriptor)new WrittenEvent(componentType, property.Name));
                }
                return new EventDescriptorCollection(events.ToArray(), true);
            }
        }

        /// <summary>
        /// A "[Property]Changed" EventHandler event of one property of a component type.
        /// </summary>
        private abstract class PropertyEvent : EventDescriptor
        {
            private readonly Type componentType;
            protected readonly string propertyName;

            protected PropertyEvent(Type ComponentType, string PropertyName) : base(PropertyName + "Changed", null)
            {
                componentType = ComponentType;
                propertyName = PropertyName;
            }

            public override Type ComponentType => componentType;

            public override Type EventType => typeof(EventHandler);

            public override bool IsMulticast => true;
        }

        private class ChangedEvent : PropertyEvent
        {
            /// <summary>
            /// One list per object holds the entries of all its properties. The stored
            /// PropertyChanged adapter is what RemoveEventHandler needs to unsubscribe, since the
            /// binding only hands back its own delegate.
            /// </summary>
            private static readonly ConditionalWeakTable<object, List<Tuple<string, Delegate, PropertyChangedEventHandler>>> handlers = new ConditionalWeakTable<object, List<Tuple<string, Delegate, PropertyChangedEventHandler>>>();

            public ChangedEvent(Type ComponentType, string PropertyName) : base(ComponentType, PropertyName)
            {
            }

            public override void AddEventHandler(object Component, Delegate Value)
            {
                EventHandler handler = (EventHandler)Value;
                PropertyChangedEventHandler propertyChanged = (sender, e) =>
                {
                    // By the INotifyPropertyChanged convention, a null or empty name means every
                    // property changed, so every subscribed handler fires.
                    if (string.IsNullOrEmpty(e.PropertyName) || e.PropertyName == propertyName)
                        handler(sender, EventArgs.Empty);
                };
                ((INotifyPropertyChanged)Component).PropertyChanged += propertyChanged;
                // The property name is stored with each entry because ChangedEvent instances for
                // different properties share the same list of an object.
                handlers.GetOrCreateValue(Component).Add(Tuple.Create(propertyName, Value, propertyChanged));
            }

            public override void RemoveEventHandler(object Component, Delegate Value)
            {
                // For an object that never subscribed, this creates an empty list, and the removal
                // does nothing.
                List<Tuple<string, Delegate, PropertyChangedEventHandler>> list = handlers.GetOrCreateValue(Component);
                // An entry matches on property and delegate equality, and only the first match is
                // removed, so a handler added twice needs two removals.
                Tuple<string, Delegate, PropertyChangedEventHandler> entry = list.FirstOrDefault(e => e.Item1 == propertyName && e.Item2.Equals(Value));
                if (entry != null)
                {
                    ((INotifyPropertyChanged)Component).PropertyChanged -= entry.Item3;
                    list.Remove(entry);
                }
            }
        }

        /// <summary>
        /// A plain object's property: setting it raises the WrittenEvents of the object's other
        /// properties (the binding that writes is not refreshed from its own value, as in .NET).
        /// </summary>
        private class WritingProperty : PropertyDescriptor
        {
            private readonly PropertyDescriptor inner;

            public WritingProperty(PropertyDescriptor Inner) : base(Inner)
            {
                inner = Inner;
            }

            public override Type ComponentType => inner.ComponentType;

            public override bool IsReadOnly => inner.IsReadOnly;

            public override Type PropertyType => inner.PropertyType;

            public override bool CanResetValue(object Component) => inner.CanResetValue(Component);

            public override object GetValue(object Component) => inner.GetValue(Component);

            public override void ResetValue(object Component) => inner.ResetValue(Component);

            public override bool ShouldSerializeValue(object Component) => inner.ShouldSerializeValue(Component);

            public override void SetValue(object Component, object Value)
            {
                // The value is set before raising, so the refreshed bindings read the new value.
                // Name is the inner property's name, taken over by the base constructor.
                inner.SetValue(Component, Value);
                WrittenEvent.Raise(Component, Name);
            }
        }

        /// <summary>
        /// "[Property]Changed" of a plain object, raised by WritingProperty. A write made while the
        /// object's handlers run (a refreshed control writing back) raises nothing again.
        /// </summary>
        private class WrittenEvent : PropertyEvent
        {
            private class Listeners
            {
                /// <summary>
                /// Set while an object's handlers run; a write made by a refreshed control during
                /// that time is ignored by Raise.
                /// </summary>
                public bool IsRaising;
                public readonly List<Tuple<string, EventHandler>> Handlers = new List<Tuple<string, EventHandler>>();
            }

            /// <summary>
            /// One Listeners per object, shared by the WrittenEvents of all its properties, so a
            /// single IsRaising guard covers the whole object.
            /// </summary>
            private static readonly ConditionalWeakTable<object, Listeners> listeners = new ConditionalWeakTable<object, Listeners>();

            public WrittenEvent(Type ComponentType, string PropertyName) : base(ComponentType, PropertyName)
            {
            }

            public override void AddEventHandler(object Component, Delegate Value)
            {
                listeners.GetOrCreateValue(Component).Handlers.Add(Tuple.Create(propertyName, (EventHandler)Value));
            }

            public override void RemoveEventHandler(object Component, Delegate Value)
            {
                listeners.GetOrCreateValue(Component).Handlers.RemoveAll(entry => entry.Item1 == propertyName && entry.Item2.Equals(Value));
            }

            public static void Raise(object Component, string WrittenPropertyName)
            {
                Listeners entry;
                // TryGetValue creates no entry, so writes to an object without subscribed bindings
                // cost only this lookup.
                if (Component == null || !listeners.TryGetValue(Component, out entry) || entry.IsRaising)
                    return;
                entry.IsRaising = true;
                try
                {
                    // The snapshot keeps the loop valid when a handler adds or removes
                    // subscriptions while it runs.
                    foreach (Tuple<string, EventHandler> handler in entry.Handlers.ToList())
                    {
                        // Example: a write to Name on an object bound to Name and Age calls only
                        // the AgeChanged handlers.
                        if (handler.Item1 != WrittenPropertyName)
                            handler.Item2(Component, EventArgs.Empty);
                    }
                }
                finally
                {
                    // Resetting in finally keeps later writes working after a handler throws.
                    entry.IsRaising = false;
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
