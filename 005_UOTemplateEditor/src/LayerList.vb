''' <summary>
''' The equipment layers that have a Layer plus "Item" button on the Equipment tab.
''' </summary>
Public Enum LayerList
    Head
    Ears
    Neck
    Talisman
    Shirt
    Sash
    Armor
    Robe
    Cloak
    Belt
    Arms
    Gloves
    Ring
    Bracelet
    Weapon
    Shield
    Pants
    Skirt
    Shoes
End Enum
