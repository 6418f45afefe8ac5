using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Runtime.InteropServices;
using System.Collections;
using HL7SDK.Cda;
using VALLANOR.HL7.Util;

namespace HL7SDK.Cda
{
   /// <summary>
   /// A collection of instances of IAssignedEntity
   /// </summary>
   [ComVisible(true), Guid("fbb7ec83-4bd2-457f-b443-8d46b8f26af8"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssignedEntityCollection:ICDACollection, IEnumerable<IAssignedEntity> {

      [DispId( 0 )]
      new IAssignedEntity this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      /// <summary>
      /// The parameter is object rather than int, so COM callers pass a VARIANT. Which variant
      /// types are accepted is decided by the implementation.
      /// </summary>
      [DispId( 2 )]
      new bool Delete( object index );

      /// <summary>
      /// Id 4 is skipped here because Append, declared last, holds it. Dispatch ids, not
      /// declaration order, decide late binding.
      /// </summary>
      [DispId( 3 )]
      void Add( IAssignedEntity value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAssignedEntity value );

      [DispId( 7 )]
      new int IndexOf( IAssignedEntity item );

      [DispId( 8 )]
      new void Exchange( IAssignedEntity item1, IAssignedEntity item2 );

      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAssignedEntity Append();
   }
}
