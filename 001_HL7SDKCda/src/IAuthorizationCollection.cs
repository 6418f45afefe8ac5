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
   /// A collection of instances of IAuthorization
   /// </summary>
   [ComVisible(true), Guid("ad2b0a4f-e83f-4e29-aa04-e0a575b25724"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthorizationCollection:ICDACollection, IEnumerable<IAuthorization> {

      /// <summary>
      /// This is the default member via DispId 0, so COM callers can index without naming it.
      /// </summary>
      [DispId( 0 )]
      new IAuthorization this[int index] { get; }

      /// <summary>
      /// Returns the number of  elements contained in the array
      /// </summary>
      [DispId( 1 )]
      new int Count { get; }

      [DispId( 2 )]
      new bool Delete( object index );

      /// <summary>
      /// Ids run 3 then 5, because 4 belongs to Append, which is declared last.
      /// </summary>
      [DispId( 3 )]
      void Add( IAuthorization value );

      [DispId( 5 )]
      new void Clear();

      [DispId( 6 )]
      new bool Contains( IAuthorization value );

      [DispId( 7 )]
      new int IndexOf( IAuthorization item );

      [DispId( 8 )]
      new void Exchange( IAuthorization item1, IAuthorization item2 );

      /// <summary>
      /// This is the COM enumeration id. The non-generic declaration also hides the generic
      /// GetEnumerator for C# callers.
      /// </summary>
      [DispId( -4 )]
      new IEnumerator GetEnumerator();

      /// <summary>
      /// Append a new instance
      /// </summary>
      [DispId( 4 )]
      new IAuthorization Append();
   }
}
