/*
 * Gives entity classes static lookup, list, create, copy, reload and persistence helpers, backed
 * by an Entity Framework DbContext. Types marked IPreloadEntities are loaded once into a static
 * list, and lookups filter that list in memory; other types are queried from the database on each
 * call. GetApplicableContext sends types marked ICoreEntityObject to CoreDataContext and all
 * others to ClientDataContext, and every query, reload, add and save goes through it. Linked
 * entity properties are handled by reflection, so GetNew, Copy and Reload each recurse into the
 * properties whose types implement IEntityObject.
 */
using System;
using System.Linq;
using System.Reflection;
using System.ComponentModel;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel.DataAnnotations;
using System.ComponentModel.DataAnnotations.Schema;
using System.Data;
using System.Linq.Dynamic;
using System.Text;

namespace TELTATRA.PELSALIA.Base
{
    public class EntityObject<T> : INotifyPropertyChanged, IEntityObject where T : class
    {
        /// <summary>
        /// Static fields in a generic class are separate for each closed type, so each T has its
        /// own cache; it is filled only for IPreloadEntities types.
        /// </summary>
        private static List<T> entities = new List<T>();

        private T restoreCopy;

        private int id;

        public static List<T> Entities
        {
            get
            {
                // The load runs whenever the cache is empty, so a type whose table has no rows
                // queries the context again on every read.
                if (typeof(IPreloadEntities).IsAssignableFrom(typeof(T)) && EntityObject<T>.entities.Count == 0)
                {
                    EntityObject<T>.entities = EntityObject<T>.GetApplicableContext().Set<T>().Select(objects => objects).ToList();
                }
                return EntityObject<T>.entities;
            }
        }

        [Key]
        public virtual int ID
        {
            get { return this.id; }
            set
            {
                if (this.id == value)
                {
                    return;
                }
                this.id = value;
                this.NotifyPropertyChanged("ID");
            }
        }

        [NotMapped]
        protected internal PropertyChangedEventHandler PropertyChangedHandlers
        {
            get { return PropertyChanged; }
        }
        
        public event PropertyChangedEventHandler PropertyChanged;

        protected internal void ClearPropertyChangedHandlers()
        {
            PropertyChanged = null;
        }

        #region NotifyPropertyChanged

        protected void NotifyPropertyChanged(String PropertyName)
        {
            if (this.PropertyChanged != null)
            {
                this.PropertyChanged(this, new PropertyChangedEventArgs(PropertyName));
            }
        }

        /// <summary>
        /// Compares by reference. When the value differs, the handler is detached from the old
        /// entity (if any) and attached to the new one, so the owner only hears changes from its
        /// current link.
        /// </summary>
        public bool HasPropertyChanged<U>(EntityObject<U> CurrentPropertyValue, EntityObject<U> NewPropertyValue, PropertyChangedEventHandler PropertyChangedEventHandler)
        where U : class
        {
            bool hasBeenChanged = false;
            if (CurrentPropertyValue != NewPropertyValue)
            {
                if (CurrentPropertyValue != null)
                {
                    CurrentPropertyValue.PropertyChanged -= PropertyChangedEventHandler;
                }
                NewPropertyValue.PropertyChanged += PropertyChangedEventHandler;
                hasBeenChanged = true;
            }
            return hasBeenChanged;
        }

        #endregion NotifyPropertyChanged
        
        public static T GetNew()
        {
            // T needs a public parameterless constructor, or CreateInstance throws.
            object newInstance = Activator.CreateInstance(typeof (T));
            foreach (var propertyInfo in typeof(T).GetProperties())
            {
                // A setter private to a base class can't be reached here; such a link stays empty.
                if (typeof (IEntityObject).IsAssignableFrom(propertyInfo.PropertyType) && propertyInfo.CanWrite)
                {
                    // FlattenHierarchy finds the inherited static EntityObject<X>.GetNew for a
                    // linked type X, so each link gets its own fresh object and nested links are
                    // filled the same way.
                    propertyInfo.SetValue(
                        newInstance,
                        propertyInfo.PropertyType.GetMethod("GetNew", BindingFlags.Public | BindingFlags.Static | BindingFlags.FlattenHierarchy).Invoke(null, null),
                        null);
                }
            }
            return newInstance as T;
        }        

        /// <summary>
        /// A null ID gives null and zero or below gives a new unsaved entity. A positive ID that
        /// matches no row also gives a new entity, whose ID is 0, not the ID that was asked for.
        /// </summary>
        public static T Get(int? ID)
        {
            if (ID != null)
            {
                if (ID <= 0)
                {
                    return EntityObject<T>.GetNew();
                }
                else
                {
                    return EntityObject<T>.Get(new Dictionary<string, object>() { { "ID", ID } });
                }
            }
            return null;
        }

        public static T Get(string PropertyName, object PropertyValue)
        {
            return EntityObject<T>.Get(new Dictionary<string, object>() { { PropertyName, PropertyValue } });
        }

        /// <summary>
        /// Gives the first match in the list's order, or a new entity from GetNew when nothing
        /// matches, never null.
        /// </summary>
        public static T Get(Dictionary<String, Object> PropertiesAndValues)
        {
            List<T> listOfT = EntityObject<T>.GetList(PropertiesAndValues);

            if (listOfT.Count == 0)
            {
                return EntityObject<T>.GetNew();
            }
            else
            {
                return listOfT.First();
            }
        }

        public static List<T> GetList()
        {
            // Preloaded types return the shared cached list itself, so changes a caller makes to
            // the list affect later calls.
            if (typeof(IPreloadEntities).IsAssignableFrom(typeof(T)))
            {
                return EntityObject<T>.Entities;
            }
            else
            {
                return EntityObject<T>.GetApplicableContext().Set<T>().Select(objects => objects).ToList();
            }
        }

        public static List<T> GetList(Dictionary<String, Object> PropertiesAndValues)
        {
            List<T> items = new List<T>();

            IQueryable<T> query = null;
            if (typeof(IPreloadEntities).IsAssignableFrom(typeof(T)))
            {
                // For preloaded types the predicate filters the in-memory cache; otherwise it is
                // applied to the context's set and sent to the database.
                query = EntityObject<T>.Entities.AsQueryable().Select(objects => objects);
            }
            else
            {
                query = EntityObject<T>.GetApplicableContext().Set<T>().Select(objects => objects);
            }

            // An empty dictionary leaves the query unfiltered and returns every entity.
            if (PropertiesAndValues.Count > 0)
            {
                StringBuilder propertyNameValueString = new StringBuilder();
                List<object> propertyValues = new List<object>();
                for (int i = 0; i < PropertiesAndValues.Count; i++)
                {
                    if (propertyNameValueString.ToString() != "")
                    {
                        propertyNameValueString.Append(" and ");
                    }
                    propertyNameValueString.Append(string.Format("{0} = @{1}", PropertiesAndValues.ElementAt(i).Key, i));
                    propertyValues.Add(PropertiesAndValues.ElementAt(i).Value);
                }

                if (propertyNameValueString.ToString() != "")
                {
                    query = query.Where(propertyNameValueString.ToString(), propertyValues.ToArray<object>());
                }
            }

            // With no matches, the empty list made at the start is returned.
            if (query.Count() > 0)
            {
                items = query.ToList();
            }
            return items;
        }

        public static String[] GetValues(Dictionary<String, Object> FilterPropertiesAndValues, string ValuesPropertyName)
        {
            List<T> filteredValues = EntityObject<T>.GetList(FilterPropertiesAndValues);

            String[] values = new String[filteredValues.Count];
            for (int i = 0; i < filteredValues.Count; i++)
            {
                // The property is looked up by name for each item; it must exist on T and be
                // non-null for every match, or this line throws.
                values[i] = typeof(T).GetProperty(ValuesPropertyName).GetValue(filteredValues[i], null).ToString();
            }
            return values;
        }

        public void SetRestoreCopy()
        {
            // Keeps a separate copy made by Copy, so it has ID 0 and its own copies of linked
            // entities.
            this.restoreCopy = this.Copy();
        }

        public void Reload()
        {
            // Unsaved entities (ID 0) have no row to reload from, so they are left as they are.
            if (!this.IsNewEntity())
            {
                Assembly entryAssembly = System.Reflection.Assembly.GetEntryAssembly();
                string entryAssemblyName = entryAssembly != null ? entryAssembly.FullName : string.Empty;
                // The database reload and the cascade are skipped entirely when the entry
                // assembly's name starts with this prefix; with no entry assembly, the empty name
                // lets the reload run.
                if (!entryAssemblyName.StartsWith("SimplyShipping"))
                {
                    EntityObject<T>.GetApplicableContext().Entry<EntityObject<T>>(this).Reload();

                    foreach (var propertyInfo in typeof(T).GetProperties())
                    {
                        if (!this.IsParentEntity(propertyInfo))
                        {
                            // Cascades only into linked entities that are not core entities and
                            // are not marked DoNotCopy, so core data and parent back-links are not
                            // reloaded from here.
                            if (typeof(IEntityObject).IsAssignableFrom(propertyInfo.PropertyType) && !typeof(ICoreEntityObject).IsAssignableFrom(propertyInfo.PropertyType))
                            {
                                if (propertyInfo.GetValue(this, null) != null)
                                {
                                    propertyInfo.PropertyType.GetMethod("Reload").Invoke(propertyInfo.GetValue(this, null), null);
                                }
                            }
                        }
                    }
                }
            }
        }

        public virtual T Copy()
        {
            object copy = Activator.CreateInstance(typeof(T));

            // Properties marked DoNotCopy are left at their default in the copy, which also keeps
            // parent back-links from recursing endlessly.
            foreach (var propertyInfo in typeof(T).GetProperties())
            {
                if (!this.IsParentEntity(propertyInfo))
                {
                    if (typeof(IEntityObject).IsAssignableFrom(propertyInfo.PropertyType) && propertyInfo.GetValue(this, null) != null)
                    {
                        // Linked entities are copied deeply through their own Copy, so the copy
                        // shares no entity objects with the source.
                        propertyInfo.SetValue(copy, propertyInfo.PropertyType.GetMethod("Copy").Invoke(propertyInfo.GetValue(this, null), null), null);
                    }
                    else if (propertyInfo.Name == "ID" && !typeof(ICoreEntityObject).IsAssignableFrom(propertyInfo.PropertyType))
                    {
                        propertyInfo.SetValue(copy, 0, null);
                    }
                    else if (propertyInfo.GetSetMethod() != null && propertyInfo.GetValue(this, null) != null && !typeof(IList).IsAssignableFrom(propertyInfo.PropertyType))
                    {
                        propertyInfo.SetValue(copy, propertyInfo.GetValue(this, null), null);
                    }
                }
            }
            return copy as T;
        }

        private bool IsParentEntity(PropertyInfo PropertyInfo)
        {
            return PropertyInfo.GetCustomAttributes(typeof(DoNotCopyAttribute), true).Length > 0;
        }

        public int Save()
        {
            int recordsaffected = 0;
            // && binds tighter than ||. Core types save only while
            // CoreDataContext.SaveChangesEnabled is set, and other types only while
            // ClientDataContext.PersistantData is set; otherwise the method returns 0 without
            // touching the context.
            if (EntityObject<T>.IsCoreEntityObject() && CoreDataContext.SaveChangesEnabled || !EntityObject<T>.IsCoreEntityObject() && ClientDataContext.PersistantData)
            {
                if (this.IsNewEntity())
                {
                    // An entity with ID 0 is added before SaveChanges so it is inserted; existing
                    // entities rely on the context's change tracking.
                    EntityObject<T>.GetApplicableContext().Set<T>().Add(this as T);
                }
                // Saves every pending change in the shared context, including changes to other
                // entities, and returns the total count.
                recordsaffected = EntityObject<T>.GetApplicableContext().SaveChanges();
            }
            return recordsaffected;
        }

        public void Remove()
        {
            // Only marks the entity for deletion in the context; the delete happens at the next
            // SaveChanges. The client flag gates this for core types as well.
            if (!this.IsNewEntity() && ClientDataContext.PersistantData)
            {
                EntityObject<T>.GetApplicableContext().Set<T>().Remove(this as T);
            }
        }

        /// <summary>
        /// ID 0 is the only marker of an unsaved entity that Save, Remove and Reload use.
        /// </summary>
        private bool IsNewEntity()
        {
            return this.ID == 0;
        }

        private static System.Data.Entity.DbContext GetApplicableContext()
        {
            // The choice is made from T's interfaces alone, so all entities of one type always
            // share one context instance.
            if (EntityObject<T>.IsCoreEntityObject())
            {
                return CoreDataContext.GetInstance();
            }
            else
            {
                return ClientDataContext.GetInstance();
            }
        }

        private static bool IsCoreEntityObject()
        {
            return typeof(ICoreEntityObject).IsAssignableFrom(typeof(T));
        }

        public static List<T> GetViewableEntries(string Filter = "")
        {
            return new List<T>();
        }
    }
}
