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
   /// A collection of instances of IAuthor
   /// </summary>
   [ComVisible(true), Guid("229c49c7-e030-4a7b-bcca-6363bd4fc1a4"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthorCollection:ICDACollection, IEnumerable<IAuthor> {

      /// <summary>
      /// DispId 0 makes this the default member for late-bound callers.
      /// </summary>
      [DispId( 0 )]
      new IAuthor this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IAuthor value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAuthor value );

      [DispId( 7 )]
      new int IndexOf( IAuthor item );

      /// <summary>
      /// Takes the two items themselves, not their indexes.
      /// </summary>
      [DispId( 8 )]
      new void Exchange( IAuthor item1, IAuthor item2 );

      /// <summary>
      /// Keep at DispId -4, the COM enumeration id that For Each uses.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAuthor Append();
   }
}
