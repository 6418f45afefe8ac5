// Stand-in for the vendor's HL7SDK runtime: common part of the typed CDA collections (Append/Add/...).
using System;
using System.Collections;
using System.Collections.Generic;

namespace HL7SDK.Cda
{
    public abstract class CdaCollection : ICDACollection
    {
        internal readonly List<object> List = new List<object>();
        internal readonly Type ItemType;
        internal object Owner;

        protected CdaCollection(Type itemType)
        {
            ItemType = itemType;
        }

        public int Count { get { return List.Count; } }

        public void Clear()
        {
            List.Clear();
        }

        public bool Delete(object index)
        {
            if (index is int)
            {
                int i = (int)index;
                if (i < 0 || i >= List.Count) return false;
                List.RemoveAt(i);
                return true;
            }
            int at = IndexOfItem(index);
            if (at < 0) return false;
            List.RemoveAt(at);
            return true;
        }

        public IEnumerator GetEnumerator()
        {
            return List.GetEnumerator();
        }

        protected void AddItem(object item)
        {
            List.Add(item);
            global::HL7SDK.HL73Object.Adopt(item, this);
        }

        protected int IndexOfItem(object item)
        {
            for (int i = 0; i < List.Count; i++)
                if (ReferenceEquals(List[i], item)) return i;
            return -1;
        }

        internal bool IsEmpty()
        {
            foreach (var i in List)
            {
                var o = i as global::HL7SDK.HL73Object;
                if (o == null ? i != null : !o.IsEmpty()) return false;
            }
            return true;
        }
    }
}
