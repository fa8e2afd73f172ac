// Helpers for the Shipper mapping scripts.
function blankToNull(value) {
    return (value === undefined || value === '') ? null : value;
}
