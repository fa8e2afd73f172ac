// Functions of your own for the Shipper mapping scripts go here.
