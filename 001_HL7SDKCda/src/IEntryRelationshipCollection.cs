namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;

    /// <summary>
    /// Interfaccia che tipizza l'elemento: EntryRelationshipCollection
    /// </summary>
    [GuidAttribute("f53be0f9-5808-4e26-a4d2-c74176456587")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEntryRelationshipCollection: HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IEntryRelationship>
    {
        #region Proprieta'
        /// <summary>
        /// Restituisce l'oggetto nella posizione specificata da index.
        /// </summary>
        [DispId(0)]
        IEntryRelationship this[int index] {get;}

        /// <summary>
        /// Restituisce il numero di oggetti presenti nella collezione.
        /// </summary>
        [DispId(1)]
        int Count { get; }
        #endregion

        #region Metodi/Funzioni
        /// <summary>
        /// Elimina dalla collezione l'oggetto presente nella posizione specificata da <i>index</i>.
        /// </summary>
        /// <param name="index">Posizione dell'istanza da eliminare.</param>
        [DispId(2)]
        bool Delete(object index);
        
        /// <summary>
        /// Inserisce alla fine della collezione l'oggetto <i>value</i> passato come parametro.
        /// </summary>
        /// <param name="value">Istanza da inserire nella collezione.</param>
        [DispId(3)]
        void Add(IEntryRelationship value);
        
        /// <summary>
        /// Rimuove tutti gli oggetti dalla collezione.
        /// </summary>
        [DispId(5)]
        void Clear();
        
        /// <summary>
        /// Restituisce un valore che indica se la collezione contiene l'oggetto <i>value</i> passato come parametro.
        /// </summary>
        /// <param name="value">Istanza da inserire nella collezione.</param>
        [DispId(6)]
        bool Contains(IEntryRelationship value);

        /// <summary>
        /// Restituisce la posizione occupata dall'oggetto in input.
        /// </summary>
        /// <param name="item">Oggetto di cui calcolare la posizione.</param>
        [DispId(7)]
        int IndexOf(IEntryRelationship item);

        /// <summary>
        /// Scambia la posizione dell'oggetto <i>item1</i> con la posizione dell'oggetto <i>item2</i>
        /// </summary>
        /// <param name="item1">Primo oggetto da scambiare.</param>
        /// <param name="item2">Secondo oggetto da scambiare.</param>
        [DispId(8)]
        void Exchange(IEntryRelationship item1, IEntryRelationship item2);
        
        /// <summary>
        /// Implementa IEnumerable per un oggetto specifico.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();
        
         /// <summary>
        /// Aggiunge alla fine della collezione un'istanza di default dell'oggetto.
        /// </summary>
        [DispId(4)]
        IEntryRelationship Append();
        #endregion
    }
}
