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
   /// A collection of instances of IAssociatedEntity
   /// </summary>
   [ComVisible(true), Guid("3a836cd1-d042-479e-8c35-0afdee27c77a"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssociatedEntityCollection:ICDACollection, IEnumerable<IAssociatedEntity> {

      /// <summary>
      /// At DispId 0 this indexer is the default member, so script callers can index the collection
      /// directly.
      /// </summary>
      [DispId( 0 )]
      new IAssociatedEntity this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IAssociatedEntity value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAssociatedEntity value );

      [DispId( 7 )]
      new int IndexOf( IAssociatedEntity item );

      [DispId( 8 )]
      new void Exchange( IAssociatedEntity item1, IAssociatedEntity item2 );

      /// <summary>
      /// In C# this hides the generic GetEnumerator, so a foreach over this interface type yields
      /// object items. Use IEnumerable&lt;IAssociatedEntity&gt; to get typed items.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAssociatedEntity Append();
   }
}
