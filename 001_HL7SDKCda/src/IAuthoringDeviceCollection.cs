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
   /// A collection of instances of IAuthoringDevice
   /// </summary>
   [ComVisible(true), Guid("bed7a963-61ec-4926-bf10-c0db00b19a02"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthoringDeviceCollection:ICDACollection, IEnumerable<IAuthoringDevice> {

      /// <summary>
      /// This is the default member (DispId 0), so script callers reach it with coll(i).
      /// </summary>
      [DispId( 0 )]
      new IAuthoringDevice this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      /// <summary>
      /// The parameter is object, so from COM it arrives as a VARIANT rather than a typed index.
      /// </summary>
      [DispId( 2 )]
      new bool Delete( object index );

      [DispId( 3 )]
      void Add( IAuthoringDevice value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAuthoringDevice value );

      [DispId( 7 )]
      new int IndexOf( IAuthoringDevice item );

      [DispId( 8 )]
      new void Exchange( IAuthoringDevice item1, IAuthoringDevice item2 );

      /// <summary>
      /// DispId -4 is what COM For Each calls. In C#, a foreach over this type binds to this
      /// non-generic method.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAuthoringDevice Append();
   }
}
