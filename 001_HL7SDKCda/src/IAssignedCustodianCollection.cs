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
   /// A collection of instances of IAssignedCustodian
   /// </summary>
   [ComVisible(true), Guid("976c8c71-54b5-4962-9fc7-7090fa7a5472"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssignedCustodianCollection:ICDACollection, IEnumerable<IAssignedCustodian> {

      /// <summary>
      /// DispId 0 is the COM default member, so a late-bound caller can write coll(i) without
      /// naming the indexer.
      /// </summary>
      [DispId( 0 )]
      new IAssignedCustodian this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IAssignedCustodian value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAssignedCustodian value );

      [DispId( 7 )]
      new int IndexOf( IAssignedCustodian item );

      [DispId( 8 )]
      new void Exchange( IAssignedCustodian item1, IAssignedCustodian item2 );

      /// <summary>
      /// DispId -4 is the COM enumeration id that For Each in script and VB clients relies on, so
      /// keep it unchanged.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAssignedCustodian Append();
   }
}
